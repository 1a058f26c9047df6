Partial Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim C1TopicLink1 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink2 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink3 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink4 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink5 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink6 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink7 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink8 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink9 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink10 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink11 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink12 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink13 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink14 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink15 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink16 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink17 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink18 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink19 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink20 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink21 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink22 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink23 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink24 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink25 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink26 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink27 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink28 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink29 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink30 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink31 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink32 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink33 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink34 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink35 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink36 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink37 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink38 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink39 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink40 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink41 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink42 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink43 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink44 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink45 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink46 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink47 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink48 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink49 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink50 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink51 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink52 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink53 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink54 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink55 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink56 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicLink57 As C1.Win.C1Command.C1TopicLink
        Dim C1TopicPage1 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage2 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage3 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage4 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage5 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage6 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage7 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage8 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage9 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage10 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage11 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage12 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage13 As C1.Win.C1Command.C1TopicPage
        Dim C1TopicPage14 As C1.Win.C1Command.C1TopicPage
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        C1TopicPage1 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink1 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink2 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink3 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink4 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink5 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink6 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink7 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage2 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink8 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink9 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage3 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink10 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink11 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink12 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink13 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink14 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink15 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink16 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink17 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink18 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink19 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink20 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink21 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink22 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage4 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink23 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink24 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink25 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage5 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink26 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink27 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink28 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink29 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink30 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage6 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink31 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink32 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink33 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink34 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage7 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink35 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink36 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink37 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage8 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink38 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink39 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink40 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink41 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink42 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink43 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink44 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink45 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage9 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink46 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink47 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink48 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage10 = New C1.Win.C1Command.C1TopicPage
        C1TopicPage11 = New C1.Win.C1Command.C1TopicPage
        C1TopicPage12 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink49 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage13 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink50 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink51 = New C1.Win.C1Command.C1TopicLink
        C1TopicPage14 = New C1.Win.C1Command.C1TopicPage
        C1TopicLink52 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink53 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink54 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink55 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink56 = New C1.Win.C1Command.C1TopicLink
        C1TopicLink57 = New C1.Win.C1Command.C1TopicLink
        ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        打开账套 = New C1.Win.C1Command.C1Command
        网络设置 = New C1.Win.C1Command.C1Command
        文件 = New C1.Win.C1Command.C1CommandMenu
        C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        退出 = New C1.Win.C1Command.C1Command
        帮助手册 = New C1.Win.C1Command.C1Command
        萨博软件网站 = New C1.Win.C1Command.C1Command
        显示产品编号 = New C1.Win.C1Command.C1Command
        激活加密狗 = New C1.Win.C1Command.C1Command
        帮助 = New C1.Win.C1Command.C1CommandMenu
        C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        关于萨博财务通 = New C1.Win.C1Command.C1Command
        C1Command1 = New C1.Win.C1Command.C1Command
        C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Link2 = New System.Windows.Forms.LinkLabel
        Label2 = New System.Windows.Forms.Label
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        MainPanel = New System.Windows.Forms.Panel
        BackPanel = New System.Windows.Forms.Panel
        Panel2 = New System.Windows.Forms.Panel
        固定资产结账 = New System.Windows.Forms.Label
        工作量管理 = New System.Windows.Forms.Label
        计提折旧 = New System.Windows.Forms.Label
        固定资产变动 = New System.Windows.Forms.Label
        固定资产 = New C1.Win.C1Command.C1TopicBar
        固定资产增加 = New System.Windows.Forms.Label
        PictureBox2 = New System.Windows.Forms.PictureBox
        Panel1 = New System.Windows.Forms.Panel
        结转损益 = New System.Windows.Forms.Label
        自动转账 = New System.Windows.Forms.Label
        期末结账 = New System.Windows.Forms.Label
        凭证过账 = New System.Windows.Forms.Label
        凭证管理 = New System.Windows.Forms.Label
        财务处理 = New C1.Win.C1Command.C1TopicBar
        凭证录入 = New System.Windows.Forms.Label
        PictureBox1 = New System.Windows.Forms.PictureBox
        Panel3 = New System.Windows.Forms.Panel
        工资公式 = New System.Windows.Forms.Label
        月末处理 = New System.Windows.Forms.Label
        计件工资 = New System.Windows.Forms.Label
        工资录入 = New System.Windows.Forms.Label
        工资项目 = New System.Windows.Forms.Label
        工资菜单 = New C1.Win.C1Command.C1TopicBar
        PictureBox4 = New System.Windows.Forms.PictureBox
        Panel4 = New System.Windows.Forms.Panel
        报表 = New C1.Win.C1Command.C1TopicBar
        报表分析 = New System.Windows.Forms.Label
        报表系统 = New System.Windows.Forms.Label
        Panel5 = New System.Windows.Forms.Panel
        出纳管理 = New C1.Win.C1Command.C1TopicBar
        出纳结账 = New System.Windows.Forms.Label
        银行对账 = New System.Windows.Forms.Label
        现金盘点 = New System.Windows.Forms.Label
        银行对账单 = New System.Windows.Forms.Label
        银行日记账 = New System.Windows.Forms.Label
        现金日记账 = New System.Windows.Forms.Label
        PictureBox5 = New System.Windows.Forms.PictureBox
        Panel6 = New System.Windows.Forms.Panel
        启用账套 = New System.Windows.Forms.Label
        初始数据 = New System.Windows.Forms.Label
        会计科目 = New System.Windows.Forms.Label
        PictureBox3 = New System.Windows.Forms.PictureBox
        Panel7 = New System.Windows.Forms.Panel
        新建账套 = New System.Windows.Forms.Label
        在线升级 = New System.Windows.Forms.Label
        账套整理 = New System.Windows.Forms.Label
        账套恢复 = New System.Windows.Forms.Label
        账套备份 = New System.Windows.Forms.Label
        账套设置 = New System.Windows.Forms.Label
        修改密码 = New System.Windows.Forms.Label
        用户管理 = New System.Windows.Forms.Label
        LeftPanel = New System.Windows.Forms.Panel
        MySelItem = New C1.Win.C1FlexGrid.C1FlexGrid
        TopPanel = New System.Windows.Forms.Panel
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.BackPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.固定资产, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.财务处理, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.工资菜单, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.报表, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.出纳管理, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        CType(Me.MySelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "(20,00).png")
        Me.ImageList1.Images.SetKeyName(1, "网络.png")
        Me.ImageList1.Images.SetKeyName(2, "(09,09).png")
        Me.ImageList1.Images.SetKeyName(3, "激活.png")
        Me.ImageList1.Images.SetKeyName(4, "首页.png")
        Me.ImageList1.Images.SetKeyName(5, "产品编号.png")
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink11})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(1012, 25)
        Me.C1MainMenu1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.打开账套)
        Me.C1CommandHolder1.Commands.Add(Me.网络设置)
        Me.C1CommandHolder1.Commands.Add(Me.文件)
        Me.C1CommandHolder1.Commands.Add(Me.退出)
        Me.C1CommandHolder1.Commands.Add(Me.帮助手册)
        Me.C1CommandHolder1.Commands.Add(Me.萨博软件网站)
        Me.C1CommandHolder1.Commands.Add(Me.显示产品编号)
        Me.C1CommandHolder1.Commands.Add(Me.激活加密狗)
        Me.C1CommandHolder1.Commands.Add(Me.帮助)
        Me.C1CommandHolder1.Commands.Add(Me.关于萨博财务通)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '打开账套
        '
        Me.打开账套.ImageIndex = 0
        Me.打开账套.Name = "打开账套"
        Me.打开账套.Text = "打开账套"
        '
        '网络设置
        '
        Me.网络设置.ImageIndex = 1
        Me.网络设置.Name = "网络设置"
        Me.网络设置.Text = "网络设置"
        '
        '文件
        '
        Me.文件.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink3, Me.C1CommandLink2, Me.C1CommandLink7})
        Me.文件.HideNonRecentLinks = False
        Me.文件.Name = "文件"
        Me.文件.Text = "文件(&F)"
        Me.文件.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.打开账套
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.网络设置
        Me.C1CommandLink2.SortOrder = 1
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.退出
        Me.C1CommandLink7.Delimiter = True
        Me.C1CommandLink7.SortOrder = 2
        '
        '退出
        '
        Me.退出.Name = "退出"
        Me.退出.Text = "退出"
        '
        '帮助手册
        '
        Me.帮助手册.ImageIndex = 2
        Me.帮助手册.Name = "帮助手册"
        Me.帮助手册.Text = "帮助手册"
        '
        '萨博软件网站
        '
        Me.萨博软件网站.ImageIndex = 4
        Me.萨博软件网站.Name = "萨博软件网站"
        Me.萨博软件网站.Text = "萨博软件网站"
        '
        '显示产品编号
        '
        Me.显示产品编号.ImageIndex = 5
        Me.显示产品编号.Name = "显示产品编号"
        Me.显示产品编号.Text = "显示产品编号"
        Me.显示产品编号.Visible = False
        '
        '激活加密狗
        '
        Me.激活加密狗.ImageIndex = 3
        Me.激活加密狗.Name = "激活加密狗"
        Me.激活加密狗.Text = "激活加密狗"
        Me.激活加密狗.Visible = False
        '
        '帮助
        '
        Me.帮助.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink14, Me.C1CommandLink15, Me.C1CommandLink16})
        Me.帮助.HideNonRecentLinks = False
        Me.帮助.Name = "帮助"
        Me.帮助.Text = "帮助(&H)"
        Me.帮助.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.AlwaysRecent = True
        Me.C1CommandLink12.Command = Me.帮助手册
        Me.C1CommandLink12.Text = "帮助手册"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.萨博软件网站
        Me.C1CommandLink13.Delimiter = True
        Me.C1CommandLink13.SortOrder = 1
        Me.C1CommandLink13.Text = "萨博软件网站"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.显示产品编号
        Me.C1CommandLink14.SortOrder = 2
        Me.C1CommandLink14.Text = "显示产品编号"
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.激活加密狗
        Me.C1CommandLink15.SortOrder = 3
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.关于萨博财务通
        Me.C1CommandLink16.Delimiter = True
        Me.C1CommandLink16.SortOrder = 4
        Me.C1CommandLink16.Text = "关于萨博财务通"
        '
        '关于萨博财务通
        '
        Me.关于萨博财务通.Name = "关于萨博财务通"
        Me.关于萨博财务通.Text = "关于萨博财务通"
        '
        'C1Command1
        '
        Me.C1Command1.Name = "C1Command1"
        Me.C1Command1.Text = "New Command"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.文件
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.帮助
        Me.C1CommandLink11.SortOrder = 1
        '
        'Link2
        '
        Me.Link2.AutoSize = True
        Me.Link2.LinkColor = System.Drawing.Color.White
        Me.Link2.Location = New System.Drawing.Point(37, 35)
        Me.Link2.Name = "Link2"
        Me.Link2.Size = New System.Drawing.Size(107, 12)
        Me.Link2.TabIndex = 3
        Me.Link2.TabStop = True
        Me.Link2.Text = "在线超过350例模板"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.Location = New System.Drawing.Point(2, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "搜索："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'MainPanel
        '
        Me.MainPanel.BackgroundImage = CType(resources.GetObject("MainPanel.BackgroundImage"), System.Drawing.Image)
        Me.MainPanel.Controls.Add(Me.BackPanel)
        Me.MainPanel.Controls.Add(Me.LeftPanel)
        Me.MainPanel.Controls.Add(Me.TopPanel)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 25)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1012, 656)
        Me.MainPanel.TabIndex = 25
        '
        'BackPanel
        '
        Me.BackPanel.Controls.Add(Me.Panel1)
        Me.BackPanel.Controls.Add(Me.Panel2)
        Me.BackPanel.Controls.Add(Me.Panel3)
        Me.BackPanel.Controls.Add(Me.Panel4)
        Me.BackPanel.Controls.Add(Me.Panel5)
        Me.BackPanel.Controls.Add(Me.Panel6)
        Me.BackPanel.Controls.Add(Me.Panel7)
        Me.BackPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackPanel.Location = New System.Drawing.Point(162, 148)
        Me.BackPanel.Name = "BackPanel"
        Me.BackPanel.Size = New System.Drawing.Size(850, 508)
        Me.BackPanel.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel2.Controls.Add(Me.固定资产结账)
        Me.Panel2.Controls.Add(Me.工作量管理)
        Me.Panel2.Controls.Add(Me.计提折旧)
        Me.Panel2.Controls.Add(Me.固定资产变动)
        Me.Panel2.Controls.Add(Me.固定资产)
        Me.Panel2.Controls.Add(Me.固定资产增加)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(850, 508)
        Me.Panel2.TabIndex = 28
        '
        '固定资产结账
        '
        Me.固定资产结账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.固定资产结账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.固定资产结账.Image = CType(resources.GetObject("固定资产结账.Image"), System.Drawing.Image)
        Me.固定资产结账.Location = New System.Drawing.Point(273, 369)
        Me.固定资产结账.Name = "固定资产结账"
        Me.固定资产结账.Size = New System.Drawing.Size(120, 120)
        Me.固定资产结账.TabIndex = 61
        Me.固定资产结账.Text = "固定资产结账"
        Me.固定资产结账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工作量管理
        '
        Me.工作量管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工作量管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工作量管理.Image = CType(resources.GetObject("工作量管理.Image"), System.Drawing.Image)
        Me.工作量管理.Location = New System.Drawing.Point(499, 186)
        Me.工作量管理.Name = "工作量管理"
        Me.工作量管理.Size = New System.Drawing.Size(120, 120)
        Me.工作量管理.TabIndex = 57
        Me.工作量管理.Text = "工作量管理"
        Me.工作量管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '计提折旧
        '
        Me.计提折旧.Cursor = System.Windows.Forms.Cursors.Hand
        Me.计提折旧.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.计提折旧.Image = CType(resources.GetObject("计提折旧.Image"), System.Drawing.Image)
        Me.计提折旧.Location = New System.Drawing.Point(273, 186)
        Me.计提折旧.Name = "计提折旧"
        Me.计提折旧.Size = New System.Drawing.Size(120, 120)
        Me.计提折旧.TabIndex = 56
        Me.计提折旧.Text = "计提折旧"
        Me.计提折旧.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '固定资产变动
        '
        Me.固定资产变动.Cursor = System.Windows.Forms.Cursors.Hand
        Me.固定资产变动.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.固定资产变动.Image = CType(resources.GetObject("固定资产变动.Image"), System.Drawing.Image)
        Me.固定资产变动.Location = New System.Drawing.Point(47, 186)
        Me.固定资产变动.Name = "固定资产变动"
        Me.固定资产变动.Size = New System.Drawing.Size(120, 120)
        Me.固定资产变动.TabIndex = 55
        Me.固定资产变动.Text = "固定资产变动"
        Me.固定资产变动.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '固定资产
        '
        Me.固定资产.AutoScrollMinSize = New System.Drawing.Size(0, 645)
        Me.固定资产.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.固定资产.BackgroundImage = CType(resources.GetObject("固定资产.BackgroundImage"), System.Drawing.Image)
        Me.固定资产.Dock = System.Windows.Forms.DockStyle.Right
        Me.固定资产.ImageList = Nothing
        Me.固定资产.Location = New System.Drawing.Point(670, 0)
        Me.固定资产.Name = "固定资产"
        Me.固定资产.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage1.ImageList = Me.ImageList1
        C1TopicLink1.Text = "资产类别"
        C1TopicLink2.Text = "变动方式"
        C1TopicLink3.Text = "使用状态"
        C1TopicLink4.Text = "折旧方法"
        C1TopicLink5.Text = "存放地点"
        C1TopicLink6.Text = "计量单位"
        C1TopicLink7.Text = "经济用途"
        C1TopicPage1.Links.Add(C1TopicLink1)
        C1TopicPage1.Links.Add(C1TopicLink2)
        C1TopicPage1.Links.Add(C1TopicLink3)
        C1TopicPage1.Links.Add(C1TopicLink4)
        C1TopicPage1.Links.Add(C1TopicLink5)
        C1TopicPage1.Links.Add(C1TopicLink6)
        C1TopicPage1.Links.Add(C1TopicLink7)
        C1TopicPage1.Text = "基础资料"
        C1TopicPage2.ImageList = Me.ImageList1
        C1TopicLink8.Text = "卡片查询"
        C1TopicLink9.Text = "工作总量查询"
        C1TopicPage2.Links.Add(C1TopicLink8)
        C1TopicPage2.Links.Add(C1TopicLink9)
        C1TopicPage2.Text = "查询"
        C1TopicPage3.ImageList = Nothing
        C1TopicLink10.Text = "固定资产清单"
        C1TopicLink11.Text = "固定资产变动情况表"
        C1TopicLink12.Text = "固定资产增减表"
        C1TopicLink13.Text = "折旧费用分配表"
        C1TopicLink14.Text = "固定资产明细账"
        C1TopicLink15.Text = "固定资产折旧明细表"
        C1TopicLink16.Text = "固定资产折旧汇总表"
        C1TopicLink17.Text = "固定资产数量统计表"
        C1TopicLink18.Text = "变动历史记录表"
        C1TopicLink19.Text = "固定资产到期提示表"
        C1TopicLink20.Text = "固定资产处理情况表"
        C1TopicLink21.Text = "固定资产构成分析表"
        C1TopicLink22.Text = "附属设备明细表"
        C1TopicPage3.Links.Add(C1TopicLink10)
        C1TopicPage3.Links.Add(C1TopicLink11)
        C1TopicPage3.Links.Add(C1TopicLink12)
        C1TopicPage3.Links.Add(C1TopicLink13)
        C1TopicPage3.Links.Add(C1TopicLink14)
        C1TopicPage3.Links.Add(C1TopicLink15)
        C1TopicPage3.Links.Add(C1TopicLink16)
        C1TopicPage3.Links.Add(C1TopicLink17)
        C1TopicPage3.Links.Add(C1TopicLink18)
        C1TopicPage3.Links.Add(C1TopicLink19)
        C1TopicPage3.Links.Add(C1TopicLink20)
        C1TopicPage3.Links.Add(C1TopicLink21)
        C1TopicPage3.Links.Add(C1TopicLink22)
        C1TopicPage3.Text = "账表"
        Me.固定资产.Pages.Add(C1TopicPage1)
        Me.固定资产.Pages.Add(C1TopicPage2)
        Me.固定资产.Pages.Add(C1TopicPage3)
        Me.固定资产.Size = New System.Drawing.Size(180, 508)
        Me.固定资产.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.固定资产.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '固定资产增加
        '
        Me.固定资产增加.Cursor = System.Windows.Forms.Cursors.Hand
        Me.固定资产增加.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.固定资产增加.Image = CType(resources.GetObject("固定资产增加.Image"), System.Drawing.Image)
        Me.固定资产增加.Location = New System.Drawing.Point(273, 3)
        Me.固定资产增加.Name = "固定资产增加"
        Me.固定资产增加.Size = New System.Drawing.Size(120, 120)
        Me.固定资产增加.TabIndex = 54
        Me.固定资产增加.Text = "固定资产增加"
        Me.固定资产增加.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(155, 100)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(350, 300)
        Me.PictureBox2.TabIndex = 60
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel1.Controls.Add(Me.结转损益)
        Me.Panel1.Controls.Add(Me.自动转账)
        Me.Panel1.Controls.Add(Me.期末结账)
        Me.Panel1.Controls.Add(Me.凭证过账)
        Me.Panel1.Controls.Add(Me.凭证管理)
        Me.Panel1.Controls.Add(Me.财务处理)
        Me.Panel1.Controls.Add(Me.凭证录入)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(850, 508)
        Me.Panel1.TabIndex = 27
        '
        '结转损益
        '
        Me.结转损益.Cursor = System.Windows.Forms.Cursors.Hand
        Me.结转损益.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.结转损益.Image = CType(resources.GetObject("结转损益.Image"), System.Drawing.Image)
        Me.结转损益.Location = New System.Drawing.Point(501, 186)
        Me.结转损益.Name = "结转损益"
        Me.结转损益.Size = New System.Drawing.Size(120, 120)
        Me.结转损益.TabIndex = 49
        Me.结转损益.Text = "结转损益"
        Me.结转损益.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '自动转账
        '
        Me.自动转账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.自动转账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.自动转账.Image = CType(resources.GetObject("自动转账.Image"), System.Drawing.Image)
        Me.自动转账.Location = New System.Drawing.Point(499, 3)
        Me.自动转账.Name = "自动转账"
        Me.自动转账.Size = New System.Drawing.Size(120, 120)
        Me.自动转账.TabIndex = 48
        Me.自动转账.Text = "自动转账"
        Me.自动转账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '期末结账
        '
        Me.期末结账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.期末结账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.期末结账.Image = CType(resources.GetObject("期末结账.Image"), System.Drawing.Image)
        Me.期末结账.Location = New System.Drawing.Point(273, 369)
        Me.期末结账.Name = "期末结账"
        Me.期末结账.Size = New System.Drawing.Size(120, 120)
        Me.期末结账.TabIndex = 47
        Me.期末结账.Text = "期末结账"
        Me.期末结账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '凭证过账
        '
        Me.凭证过账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.凭证过账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.凭证过账.Image = CType(resources.GetObject("凭证过账.Image"), System.Drawing.Image)
        Me.凭证过账.Location = New System.Drawing.Point(273, 186)
        Me.凭证过账.Name = "凭证过账"
        Me.凭证过账.Size = New System.Drawing.Size(120, 120)
        Me.凭证过账.TabIndex = 46
        Me.凭证过账.Text = "凭证过账"
        Me.凭证过账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '凭证管理
        '
        Me.凭证管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.凭证管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.凭证管理.Image = CType(resources.GetObject("凭证管理.Image"), System.Drawing.Image)
        Me.凭证管理.Location = New System.Drawing.Point(273, 3)
        Me.凭证管理.Name = "凭证管理"
        Me.凭证管理.Size = New System.Drawing.Size(120, 120)
        Me.凭证管理.TabIndex = 45
        Me.凭证管理.Text = "凭证管理"
        Me.凭证管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '财务处理
        '
        Me.财务处理.AutoScrollMinSize = New System.Drawing.Size(0, 384)
        Me.财务处理.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.财务处理.BackgroundImage = CType(resources.GetObject("财务处理.BackgroundImage"), System.Drawing.Image)
        Me.财务处理.Dock = System.Windows.Forms.DockStyle.Right
        Me.财务处理.ImageList = Nothing
        Me.财务处理.Location = New System.Drawing.Point(676, 0)
        Me.财务处理.Name = "财务处理"
        Me.财务处理.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage4.ImageList = Me.ImageList1
        C1TopicLink23.Text = "会计科目"
        C1TopicLink24.Text = "凭证字"
        C1TopicLink25.Text = "结算方式"
        C1TopicPage4.Links.Add(C1TopicLink23)
        C1TopicPage4.Links.Add(C1TopicLink24)
        C1TopicPage4.Links.Add(C1TopicLink25)
        C1TopicPage4.Text = "基础资料"
        C1TopicPage5.ImageList = Me.ImageList1
        C1TopicLink26.Text = "总分类账"
        C1TopicLink27.Text = "明细分类账"
        C1TopicLink28.Text = "多栏式明细账"
        C1TopicLink29.Text = "数量金额总账"
        C1TopicLink30.Text = "数量金额明细账"
        C1TopicPage5.Links.Add(C1TopicLink26)
        C1TopicPage5.Links.Add(C1TopicLink27)
        C1TopicPage5.Links.Add(C1TopicLink28)
        C1TopicPage5.Links.Add(C1TopicLink29)
        C1TopicPage5.Links.Add(C1TopicLink30)
        C1TopicPage5.Text = "账簿"
        C1TopicPage6.ImageList = Nothing
        C1TopicLink31.Text = "凭证汇总表"
        C1TopicLink32.Text = "科目日报表"
        C1TopicLink33.Text = "试算平衡表"
        C1TopicLink34.Text = "科目余额表"
        C1TopicPage6.Links.Add(C1TopicLink31)
        C1TopicPage6.Links.Add(C1TopicLink32)
        C1TopicPage6.Links.Add(C1TopicLink33)
        C1TopicPage6.Links.Add(C1TopicLink34)
        C1TopicPage6.Text = "账表"
        Me.财务处理.Pages.Add(C1TopicPage4)
        Me.财务处理.Pages.Add(C1TopicPage5)
        Me.财务处理.Pages.Add(C1TopicPage6)
        Me.财务处理.Size = New System.Drawing.Size(174, 508)
        Me.财务处理.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.财务处理.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '凭证录入
        '
        Me.凭证录入.Cursor = System.Windows.Forms.Cursors.Hand
        Me.凭证录入.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.凭证录入.Image = CType(resources.GetObject("凭证录入.Image"), System.Drawing.Image)
        Me.凭证录入.Location = New System.Drawing.Point(47, 3)
        Me.凭证录入.Name = "凭证录入"
        Me.凭证录入.Size = New System.Drawing.Size(120, 120)
        Me.凭证录入.TabIndex = 42
        Me.凭证录入.Text = "凭证录入"
        Me.凭证录入.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(173, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(450, 380)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel3.Controls.Add(Me.工资公式)
        Me.Panel3.Controls.Add(Me.月末处理)
        Me.Panel3.Controls.Add(Me.计件工资)
        Me.Panel3.Controls.Add(Me.工资录入)
        Me.Panel3.Controls.Add(Me.工资项目)
        Me.Panel3.Controls.Add(Me.工资菜单)
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(850, 508)
        Me.Panel3.TabIndex = 29
        '
        '工资公式
        '
        Me.工资公式.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工资公式.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工资公式.Image = CType(resources.GetObject("工资公式.Image"), System.Drawing.Image)
        Me.工资公式.Location = New System.Drawing.Point(47, 186)
        Me.工资公式.Name = "工资公式"
        Me.工资公式.Size = New System.Drawing.Size(120, 120)
        Me.工资公式.TabIndex = 37
        Me.工资公式.Text = "工资公式"
        Me.工资公式.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '月末处理
        '
        Me.月末处理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.月末处理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.月末处理.Image = CType(resources.GetObject("月末处理.Image"), System.Drawing.Image)
        Me.月末处理.Location = New System.Drawing.Point(273, 369)
        Me.月末处理.Name = "月末处理"
        Me.月末处理.Size = New System.Drawing.Size(120, 120)
        Me.月末处理.TabIndex = 36
        Me.月末处理.Text = "月末处理"
        Me.月末处理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '计件工资
        '
        Me.计件工资.Cursor = System.Windows.Forms.Cursors.Hand
        Me.计件工资.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.计件工资.Image = CType(resources.GetObject("计件工资.Image"), System.Drawing.Image)
        Me.计件工资.Location = New System.Drawing.Point(499, 186)
        Me.计件工资.Name = "计件工资"
        Me.计件工资.Size = New System.Drawing.Size(120, 120)
        Me.计件工资.TabIndex = 35
        Me.计件工资.Text = "计件工资"
        Me.计件工资.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工资录入
        '
        Me.工资录入.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工资录入.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工资录入.Image = CType(resources.GetObject("工资录入.Image"), System.Drawing.Image)
        Me.工资录入.Location = New System.Drawing.Point(273, 186)
        Me.工资录入.Name = "工资录入"
        Me.工资录入.Size = New System.Drawing.Size(120, 120)
        Me.工资录入.TabIndex = 34
        Me.工资录入.Text = "工资录入"
        Me.工资录入.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工资项目
        '
        Me.工资项目.Cursor = System.Windows.Forms.Cursors.Hand
        Me.工资项目.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.工资项目.Image = CType(resources.GetObject("工资项目.Image"), System.Drawing.Image)
        Me.工资项目.Location = New System.Drawing.Point(273, 3)
        Me.工资项目.Name = "工资项目"
        Me.工资项目.Size = New System.Drawing.Size(120, 120)
        Me.工资项目.TabIndex = 33
        Me.工资项目.Text = "工资项目"
        Me.工资项目.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '工资菜单
        '
        Me.工资菜单.AutoScrollMinSize = New System.Drawing.Size(0, 418)
        Me.工资菜单.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.工资菜单.BackgroundImage = CType(resources.GetObject("工资菜单.BackgroundImage"), System.Drawing.Image)
        Me.工资菜单.Dock = System.Windows.Forms.DockStyle.Right
        Me.工资菜单.ImageList = Nothing
        Me.工资菜单.Location = New System.Drawing.Point(676, 0)
        Me.工资菜单.Name = "工资菜单"
        Me.工资菜单.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage7.ImageList = Nothing
        C1TopicLink35.Text = "部门"
        C1TopicLink36.Text = "职员"
        C1TopicLink37.Text = "人事项目"
        C1TopicPage7.Links.Add(C1TopicLink35)
        C1TopicPage7.Links.Add(C1TopicLink36)
        C1TopicPage7.Links.Add(C1TopicLink37)
        C1TopicPage7.Text = "基础资料"
        C1TopicPage8.ImageList = Nothing
        C1TopicLink38.Text = "工资条"
        C1TopicLink39.Text = "工资发放表"
        C1TopicLink40.Text = "工资汇总表"
        C1TopicLink41.Text = "工资统计表"
        C1TopicLink42.Text = "工资配款表"
        C1TopicLink43.Text = "银行代发表"
        C1TopicLink44.Text = "职员台账"
        C1TopicLink45.Text = "职员台账汇总表"
        C1TopicPage8.Links.Add(C1TopicLink38)
        C1TopicPage8.Links.Add(C1TopicLink39)
        C1TopicPage8.Links.Add(C1TopicLink40)
        C1TopicPage8.Links.Add(C1TopicLink41)
        C1TopicPage8.Links.Add(C1TopicLink42)
        C1TopicPage8.Links.Add(C1TopicLink43)
        C1TopicPage8.Links.Add(C1TopicLink44)
        C1TopicPage8.Links.Add(C1TopicLink45)
        C1TopicPage8.Text = "工资报表"
        C1TopicPage9.ImageList = Nothing
        C1TopicLink46.Text = "产品"
        C1TopicLink47.Text = "工序"
        C1TopicLink48.Text = "工价"
        C1TopicPage9.Links.Add(C1TopicLink46)
        C1TopicPage9.Links.Add(C1TopicLink47)
        C1TopicPage9.Links.Add(C1TopicLink48)
        C1TopicPage9.Text = "计件工资"
        Me.工资菜单.Pages.Add(C1TopicPage7)
        Me.工资菜单.Pages.Add(C1TopicPage8)
        Me.工资菜单.Pages.Add(C1TopicPage9)
        Me.工资菜单.Size = New System.Drawing.Size(174, 508)
        Me.工资菜单.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.工资菜单.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(156, 104)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(350, 300)
        Me.PictureBox4.TabIndex = 61
        Me.PictureBox4.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel4.Controls.Add(Me.报表)
        Me.Panel4.Controls.Add(Me.报表分析)
        Me.Panel4.Controls.Add(Me.报表系统)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(850, 508)
        Me.Panel4.TabIndex = 30
        '
        '报表
        '
        Me.报表.AutoScrollMinSize = New System.Drawing.Size(0, 129)
        Me.报表.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.报表.BackgroundImage = CType(resources.GetObject("报表.BackgroundImage"), System.Drawing.Image)
        Me.报表.Dock = System.Windows.Forms.DockStyle.Right
        Me.报表.ImageList = Nothing
        Me.报表.Location = New System.Drawing.Point(676, 0)
        Me.报表.Name = "报表"
        Me.报表.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage10.ImageList = Me.ImageList1
        C1TopicPage10.Text = "报表系统"
        C1TopicPage11.ImageList = Nothing
        C1TopicPage11.Text = "报表分析"
        Me.报表.Pages.Add(C1TopicPage10)
        Me.报表.Pages.Add(C1TopicPage11)
        Me.报表.Size = New System.Drawing.Size(174, 508)
        Me.报表.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.报表.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '报表分析
        '
        Me.报表分析.Cursor = System.Windows.Forms.Cursors.Hand
        Me.报表分析.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.报表分析.Image = CType(resources.GetObject("报表分析.Image"), System.Drawing.Image)
        Me.报表分析.Location = New System.Drawing.Point(406, 194)
        Me.报表分析.Name = "报表分析"
        Me.报表分析.Size = New System.Drawing.Size(120, 120)
        Me.报表分析.TabIndex = 49
        Me.报表分析.Text = "报表分析"
        Me.报表分析.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '报表系统
        '
        Me.报表系统.Cursor = System.Windows.Forms.Cursors.Hand
        Me.报表系统.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.报表系统.Image = CType(resources.GetObject("报表系统.Image"), System.Drawing.Image)
        Me.报表系统.Location = New System.Drawing.Point(150, 194)
        Me.报表系统.Name = "报表系统"
        Me.报表系统.Size = New System.Drawing.Size(120, 120)
        Me.报表系统.TabIndex = 48
        Me.报表系统.Text = "报表系统"
        Me.报表系统.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel5.Controls.Add(Me.出纳管理)
        Me.Panel5.Controls.Add(Me.出纳结账)
        Me.Panel5.Controls.Add(Me.银行对账)
        Me.Panel5.Controls.Add(Me.现金盘点)
        Me.Panel5.Controls.Add(Me.银行对账单)
        Me.Panel5.Controls.Add(Me.银行日记账)
        Me.Panel5.Controls.Add(Me.现金日记账)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(850, 508)
        Me.Panel5.TabIndex = 33
        '
        '出纳管理
        '
        Me.出纳管理.AutoScrollMinSize = New System.Drawing.Size(0, 333)
        Me.出纳管理.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.出纳管理.BackgroundImage = CType(resources.GetObject("出纳管理.BackgroundImage"), System.Drawing.Image)
        Me.出纳管理.Dock = System.Windows.Forms.DockStyle.Right
        Me.出纳管理.ImageList = Nothing
        Me.出纳管理.Location = New System.Drawing.Point(676, 0)
        Me.出纳管理.Name = "出纳管理"
        Me.出纳管理.PagePadding = New System.Windows.Forms.Padding(10)
        C1TopicPage12.ImageList = Nothing
        C1TopicLink49.Text = "账户管理"
        C1TopicPage12.Links.Add(C1TopicLink49)
        C1TopicPage12.Text = "账户"
        C1TopicPage13.ImageList = Me.ImageList1
        C1TopicLink50.Text = "凭证字"
        C1TopicLink51.Text = "结算方式"
        C1TopicPage13.Links.Add(C1TopicLink50)
        C1TopicPage13.Links.Add(C1TopicLink51)
        C1TopicPage13.Text = "基础资料"
        C1TopicPage14.ImageList = Nothing
        C1TopicLink52.Text = "现金日报表"
        C1TopicLink53.Text = "银行存款日报表"
        C1TopicLink54.Text = "银行对账日报表"
        C1TopicLink55.Text = "资金月报表"
        C1TopicLink56.Text = "银行存款余额调节表"
        C1TopicLink57.Text = "长期未达账"
        C1TopicPage14.Links.Add(C1TopicLink52)
        C1TopicPage14.Links.Add(C1TopicLink53)
        C1TopicPage14.Links.Add(C1TopicLink54)
        C1TopicPage14.Links.Add(C1TopicLink55)
        C1TopicPage14.Links.Add(C1TopicLink56)
        C1TopicPage14.Links.Add(C1TopicLink57)
        C1TopicPage14.Text = "账表"
        Me.出纳管理.Pages.Add(C1TopicPage12)
        Me.出纳管理.Pages.Add(C1TopicPage13)
        Me.出纳管理.Pages.Add(C1TopicPage14)
        Me.出纳管理.Size = New System.Drawing.Size(174, 508)
        Me.出纳管理.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.出纳管理.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '出纳结账
        '
        Me.出纳结账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.出纳结账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.出纳结账.Image = CType(resources.GetObject("出纳结账.Image"), System.Drawing.Image)
        Me.出纳结账.Location = New System.Drawing.Point(217, 369)
        Me.出纳结账.Name = "出纳结账"
        Me.出纳结账.Size = New System.Drawing.Size(120, 120)
        Me.出纳结账.TabIndex = 58
        Me.出纳结账.Text = "出纳结账"
        Me.出纳结账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '银行对账
        '
        Me.银行对账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.银行对账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.银行对账.Image = CType(resources.GetObject("银行对账.Image"), System.Drawing.Image)
        Me.银行对账.Location = New System.Drawing.Point(386, 186)
        Me.银行对账.Name = "银行对账"
        Me.银行对账.Size = New System.Drawing.Size(120, 120)
        Me.银行对账.TabIndex = 57
        Me.银行对账.Text = "银行对账"
        Me.银行对账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '现金盘点
        '
        Me.现金盘点.Cursor = System.Windows.Forms.Cursors.Hand
        Me.现金盘点.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.现金盘点.Image = CType(resources.GetObject("现金盘点.Image"), System.Drawing.Image)
        Me.现金盘点.Location = New System.Drawing.Point(47, 186)
        Me.现金盘点.Name = "现金盘点"
        Me.现金盘点.Size = New System.Drawing.Size(120, 120)
        Me.现金盘点.TabIndex = 56
        Me.现金盘点.Text = "现金盘点"
        Me.现金盘点.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '银行对账单
        '
        Me.银行对账单.Cursor = System.Windows.Forms.Cursors.Hand
        Me.银行对账单.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.银行对账单.Image = CType(resources.GetObject("银行对账单.Image"), System.Drawing.Image)
        Me.银行对账单.Location = New System.Drawing.Point(499, 3)
        Me.银行对账单.Name = "银行对账单"
        Me.银行对账单.Size = New System.Drawing.Size(120, 120)
        Me.银行对账单.TabIndex = 55
        Me.银行对账单.Text = "银行对账单"
        Me.银行对账单.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '银行日记账
        '
        Me.银行日记账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.银行日记账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.银行日记账.Image = CType(resources.GetObject("银行日记账.Image"), System.Drawing.Image)
        Me.银行日记账.Location = New System.Drawing.Point(273, 3)
        Me.银行日记账.Name = "银行日记账"
        Me.银行日记账.Size = New System.Drawing.Size(120, 120)
        Me.银行日记账.TabIndex = 54
        Me.银行日记账.Text = "银行日记账"
        Me.银行日记账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '现金日记账
        '
        Me.现金日记账.Cursor = System.Windows.Forms.Cursors.Hand
        Me.现金日记账.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.现金日记账.Image = CType(resources.GetObject("现金日记账.Image"), System.Drawing.Image)
        Me.现金日记账.Location = New System.Drawing.Point(47, 3)
        Me.现金日记账.Name = "现金日记账"
        Me.现金日记账.Size = New System.Drawing.Size(120, 120)
        Me.现金日记账.TabIndex = 53
        Me.现金日记账.Text = "现金日记账"
        Me.现金日记账.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(62, 48)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(520, 325)
        Me.PictureBox5.TabIndex = 59
        Me.PictureBox5.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel6.Controls.Add(Me.启用账套)
        Me.Panel6.Controls.Add(Me.初始数据)
        Me.Panel6.Controls.Add(Me.会计科目)
        Me.Panel6.Controls.Add(Me.PictureBox3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(850, 508)
        Me.Panel6.TabIndex = 34
        '
        '启用账套
        '
        Me.启用账套.Cursor = System.Windows.Forms.Cursors.Hand
        Me.启用账套.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.启用账套.Image = CType(resources.GetObject("启用账套.Image"), System.Drawing.Image)
        Me.启用账套.Location = New System.Drawing.Point(591, 194)
        Me.启用账套.Name = "启用账套"
        Me.启用账套.Size = New System.Drawing.Size(120, 120)
        Me.启用账套.TabIndex = 63
        Me.启用账套.Text = "启用账套"
        Me.启用账套.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '初始数据
        '
        Me.初始数据.Cursor = System.Windows.Forms.Cursors.Hand
        Me.初始数据.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.初始数据.Image = CType(resources.GetObject("初始数据.Image"), System.Drawing.Image)
        Me.初始数据.Location = New System.Drawing.Point(365, 194)
        Me.初始数据.Name = "初始数据"
        Me.初始数据.Size = New System.Drawing.Size(120, 120)
        Me.初始数据.TabIndex = 62
        Me.初始数据.Text = "初始数据"
        Me.初始数据.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '会计科目
        '
        Me.会计科目.Cursor = System.Windows.Forms.Cursors.Hand
        Me.会计科目.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.会计科目.Image = CType(resources.GetObject("会计科目.Image"), System.Drawing.Image)
        Me.会计科目.Location = New System.Drawing.Point(139, 194)
        Me.会计科目.Name = "会计科目"
        Me.会计科目.Size = New System.Drawing.Size(120, 120)
        Me.会计科目.TabIndex = 60
        Me.会计科目.Text = "会计科目"
        Me.会计科目.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(135, 140)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(500, 150)
        Me.PictureBox3.TabIndex = 64
        Me.PictureBox3.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel7.Controls.Add(Me.新建账套)
        Me.Panel7.Controls.Add(Me.在线升级)
        Me.Panel7.Controls.Add(Me.账套整理)
        Me.Panel7.Controls.Add(Me.账套恢复)
        Me.Panel7.Controls.Add(Me.账套备份)
        Me.Panel7.Controls.Add(Me.账套设置)
        Me.Panel7.Controls.Add(Me.修改密码)
        Me.Panel7.Controls.Add(Me.用户管理)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(850, 508)
        Me.Panel7.TabIndex = 35
        '
        '新建账套
        '
        Me.新建账套.Cursor = System.Windows.Forms.Cursors.Hand
        Me.新建账套.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.新建账套.Image = CType(resources.GetObject("新建账套.Image"), System.Drawing.Image)
        Me.新建账套.Location = New System.Drawing.Point(73, 40)
        Me.新建账套.Name = "新建账套"
        Me.新建账套.Size = New System.Drawing.Size(120, 120)
        Me.新建账套.TabIndex = 20
        Me.新建账套.Text = "新建账套"
        Me.新建账套.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '在线升级
        '
        Me.在线升级.Cursor = System.Windows.Forms.Cursors.Hand
        Me.在线升级.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.在线升级.Image = CType(resources.GetObject("在线升级.Image"), System.Drawing.Image)
        Me.在线升级.Location = New System.Drawing.Point(280, 350)
        Me.在线升级.Name = "在线升级"
        Me.在线升级.Size = New System.Drawing.Size(120, 120)
        Me.在线升级.TabIndex = 18
        Me.在线升级.Text = "在线升级"
        Me.在线升级.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套整理
        '
        Me.账套整理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套整理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套整理.Image = CType(resources.GetObject("账套整理.Image"), System.Drawing.Image)
        Me.账套整理.Location = New System.Drawing.Point(73, 195)
        Me.账套整理.Name = "账套整理"
        Me.账套整理.Size = New System.Drawing.Size(120, 120)
        Me.账套整理.TabIndex = 17
        Me.账套整理.Text = "账套整理"
        Me.账套整理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套恢复
        '
        Me.账套恢复.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套恢复.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套恢复.Image = CType(resources.GetObject("账套恢复.Image"), System.Drawing.Image)
        Me.账套恢复.Location = New System.Drawing.Point(487, 195)
        Me.账套恢复.Name = "账套恢复"
        Me.账套恢复.Size = New System.Drawing.Size(120, 120)
        Me.账套恢复.TabIndex = 16
        Me.账套恢复.Text = "账套恢复"
        Me.账套恢复.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套备份
        '
        Me.账套备份.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套备份.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套备份.Image = CType(resources.GetObject("账套备份.Image"), System.Drawing.Image)
        Me.账套备份.Location = New System.Drawing.Point(280, 195)
        Me.账套备份.Name = "账套备份"
        Me.账套备份.Size = New System.Drawing.Size(120, 120)
        Me.账套备份.TabIndex = 15
        Me.账套备份.Text = "账套备份"
        Me.账套备份.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '账套设置
        '
        Me.账套设置.Cursor = System.Windows.Forms.Cursors.Hand
        Me.账套设置.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.账套设置.Image = CType(resources.GetObject("账套设置.Image"), System.Drawing.Image)
        Me.账套设置.Location = New System.Drawing.Point(73, 350)
        Me.账套设置.Name = "账套设置"
        Me.账套设置.Size = New System.Drawing.Size(120, 120)
        Me.账套设置.TabIndex = 14
        Me.账套设置.Text = "账套设置"
        Me.账套设置.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '修改密码
        '
        Me.修改密码.Cursor = System.Windows.Forms.Cursors.Hand
        Me.修改密码.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.修改密码.Image = CType(resources.GetObject("修改密码.Image"), System.Drawing.Image)
        Me.修改密码.Location = New System.Drawing.Point(487, 40)
        Me.修改密码.Name = "修改密码"
        Me.修改密码.Size = New System.Drawing.Size(120, 120)
        Me.修改密码.TabIndex = 13
        Me.修改密码.Text = "修改密码"
        Me.修改密码.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '用户管理
        '
        Me.用户管理.Cursor = System.Windows.Forms.Cursors.Hand
        Me.用户管理.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.用户管理.Image = CType(resources.GetObject("用户管理.Image"), System.Drawing.Image)
        Me.用户管理.Location = New System.Drawing.Point(280, 40)
        Me.用户管理.Name = "用户管理"
        Me.用户管理.Size = New System.Drawing.Size(120, 120)
        Me.用户管理.TabIndex = 12
        Me.用户管理.Text = "用户管理"
        Me.用户管理.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.Transparent
        Me.LeftPanel.Controls.Add(Me.MySelItem)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.Location = New System.Drawing.Point(0, 148)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Padding = New System.Windows.Forms.Padding(0, 21, 1, 10)
        Me.LeftPanel.Size = New System.Drawing.Size(162, 508)
        Me.LeftPanel.TabIndex = 20
        '
        'MySelItem
        '
        Me.MySelItem.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.MySelItem.AllowEditing = False
        Me.MySelItem.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.MySelItem.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.MySelItem.BackColor = System.Drawing.Color.Transparent
        Me.MySelItem.BackgroundImage = CType(resources.GetObject("MySelItem.BackgroundImage"), System.Drawing.Image)
        Me.MySelItem.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.MySelItem.ColumnInfo = "1,0,0,0,0,115,Columns:"
        Me.MySelItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MySelItem.Dock = System.Windows.Forms.DockStyle.Top
        Me.MySelItem.ExtendLastCol = True
        Me.MySelItem.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.MySelItem.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MySelItem.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.MySelItem.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.MySelItem.Location = New System.Drawing.Point(0, 21)
        Me.MySelItem.Margin = New System.Windows.Forms.Padding(10)
        Me.MySelItem.Name = "MySelItem"
        Me.MySelItem.Rows.Count = 7
        Me.MySelItem.Rows.DefaultSize = 23
        Me.MySelItem.Rows.Fixed = 0
        Me.MySelItem.Rows.MaxSize = 69
        Me.MySelItem.Rows.MinSize = 69
        Me.MySelItem.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MySelItem.Size = New System.Drawing.Size(161, 483)
        Me.MySelItem.StyleInfo = resources.GetString("MySelItem.StyleInfo")
        Me.MySelItem.TabIndex = 5
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.Transparent
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(1012, 148)
        Me.TopPanel.TabIndex = 19
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.ClientSize = New System.Drawing.Size(1012, 681)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "主界面"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.BackPanel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.固定资产, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.财务处理, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.工资菜单, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.报表, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        CType(Me.出纳管理, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.LeftPanel.ResumeLayout(False)
        CType(Me.MySelItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
