Partial Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_记账凭证))
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.文件 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink39 = New C1.Win.C1Command.C1CommandLink
        Me.新增 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.取消 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.审核 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.套打设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.页面设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.打印 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.预览 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.科目 = New C1.Win.C1Command.C1Command
        Me.插入分录 = New C1.Win.C1Command.C1Command
        Me.删除分录 = New C1.Win.C1Command.C1Command
        Me.复制分录 = New C1.Win.C1Command.C1Command
        Me.粘贴分录 = New C1.Win.C1Command.C1Command
        Me.第一张凭证 = New C1.Win.C1Command.C1Command
        Me.上一张凭证 = New C1.Win.C1Command.C1Command
        Me.下一张凭证 = New C1.Win.C1Command.C1Command
        Me.最后一张凭证 = New C1.Win.C1Command.C1Command
        Me.自动找平 = New C1.Win.C1Command.C1Command
        Me.借贷方切换 = New C1.Win.C1Command.C1Command
        Me.辅助项目 = New C1.Win.C1Command.C1Command
        Me.编辑 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink21 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink31 = New C1.Win.C1Command.C1CommandLink
        Me.查看 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink34 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink35 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink36 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink37 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink
        Me.工具 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink41 = New C1.Win.C1Command.C1CommandLink
        Me.计算器 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink42 = New C1.Win.C1Command.C1CommandLink
        Me.粘贴计算结果 = New C1.Win.C1Command.C1Command
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink20 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink33 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink40 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink32 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink24 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink30 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.Lblname = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.附单据 = New System.Windows.Forms.NumericUpDown
        Me.凭证号 = New System.Windows.Forms.NumericUpDown
        Me.凭证字 = New System.Windows.Forms.ComboBox
        Me.日期 = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DFsum = New System.Windows.Forms.Label
        Me.MyCursor = New System.Windows.Forms.Label
        Me.Lblzy = New System.Windows.Forms.Label
        Me.Lblkjkm = New System.Windows.Forms.Label
        Me.Lbljf = New System.Windows.Forms.Label
        Me.Lbldf = New System.Windows.Forms.Label
        Me.Lblhj = New System.Windows.Forms.Label
        Me.JFsum = New System.Windows.Forms.Label
        Me.Lblzh = New System.Windows.Forms.Label
        Me.Lblzd = New System.Windows.Forms.Label
        Me.Lblgz = New System.Windows.Forms.Label
        Me.Lblsh = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.会计科目 = New C1.Win.C1Input.C1DropDownControl
        Me.摘要 = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.结算类科目 = New System.Windows.Forms.Panel
        Me.结算日期 = New C1.Win.C1Input.C1DateEdit
        Me.Label21 = New System.Windows.Forms.Label
        Me.结算号 = New System.Windows.Forms.TextBox
        Me.结算方式 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.数量金额核算 = New System.Windows.Forms.Panel
        Me.单价 = New System.Windows.Forms.NumericUpDown
        Me.数量 = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.附单据, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.凭证号, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.会计科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.摘要, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.结算类科目.SuspendLayout()
        CType(Me.结算日期, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.数量金额核算.SuspendLayout()
        CType(Me.单价, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.数量, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink20, Me.C1CommandLink33, Me.C1CommandLink40})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(736, 25)
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.文件)
        Me.C1CommandHolder1.Commands.Add(Me.科目)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.审核)
        Me.C1CommandHolder1.Commands.Add(Me.打印)
        Me.C1CommandHolder1.Commands.Add(Me.预览)
        Me.C1CommandHolder1.Commands.Add(Me.插入分录)
        Me.C1CommandHolder1.Commands.Add(Me.删除分录)
        Me.C1CommandHolder1.Commands.Add(Me.复制分录)
        Me.C1CommandHolder1.Commands.Add(Me.粘贴分录)
        Me.C1CommandHolder1.Commands.Add(Me.第一张凭证)
        Me.C1CommandHolder1.Commands.Add(Me.上一张凭证)
        Me.C1CommandHolder1.Commands.Add(Me.下一张凭证)
        Me.C1CommandHolder1.Commands.Add(Me.最后一张凭证)
        Me.C1CommandHolder1.Commands.Add(Me.自动找平)
        Me.C1CommandHolder1.Commands.Add(Me.借贷方切换)
        Me.C1CommandHolder1.Commands.Add(Me.辅助项目)
        Me.C1CommandHolder1.Commands.Add(Me.套打设置)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.编辑)
        Me.C1CommandHolder1.Commands.Add(Me.查看)
        Me.C1CommandHolder1.Commands.Add(Me.工具)
        Me.C1CommandHolder1.Commands.Add(Me.计算器)
        Me.C1CommandHolder1.Commands.Add(Me.粘贴计算结果)
        Me.C1CommandHolder1.Commands.Add(Me.页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.新增)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '文件
        '
        Me.文件.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink39, Me.C1CommandLink2, Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink18, Me.C1CommandLink11, Me.C1CommandLink14, Me.C1CommandLink16, Me.C1CommandLink19})
        Me.文件.HideNonRecentLinks = False
        Me.文件.Name = "文件"
        Me.文件.Text = "文件(&F)"
        Me.文件.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink39
        '
        Me.C1CommandLink39.Command = Me.新增
        '
        '新增
        '
        Me.新增.Enabled = False
        Me.新增.Name = "新增"
        Me.新增.Text = "新增"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.保存
        Me.C1CommandLink2.Delimiter = True
        Me.C1CommandLink2.SortOrder = 1
        '
        '保存
        '
        Me.保存.ImageIndex = 0
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.取消
        Me.C1CommandLink12.SortOrder = 2
        '
        '取消
        '
        Me.取消.ImageIndex = 12
        Me.取消.Name = "取消"
        Me.取消.Text = "取消"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.审核
        Me.C1CommandLink13.Delimiter = True
        Me.C1CommandLink13.SortOrder = 3
        '
        '审核
        '
        Me.审核.Enabled = False
        Me.审核.ImageIndex = 6
        Me.审核.Name = "审核"
        Me.审核.Text = "审核"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.套打设置
        Me.C1CommandLink18.Delimiter = True
        Me.C1CommandLink18.SortOrder = 4
        Me.C1CommandLink18.Text = "套打设置"
        '
        '套打设置
        '
        Me.套打设置.Name = "套打设置"
        Me.套打设置.Text = "套打设置"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.页面设置
        Me.C1CommandLink11.SortOrder = 5
        '
        '页面设置
        '
        Me.页面设置.Name = "页面设置"
        Me.页面设置.Text = "页面设置"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.打印
        Me.C1CommandLink14.SortOrder = 6
        '
        '打印
        '
        Me.打印.ImageIndex = 1
        Me.打印.Name = "打印"
        Me.打印.Text = "打印"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.预览
        Me.C1CommandLink16.SortOrder = 7
        Me.C1CommandLink16.Text = "打印预览"
        '
        '预览
        '
        Me.预览.ImageIndex = 2
        Me.预览.Name = "预览"
        Me.预览.Text = "预览"
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.关闭
        Me.C1CommandLink19.Delimiter = True
        Me.C1CommandLink19.SortOrder = 8
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        '科目
        '
        Me.科目.ImageIndex = 7
        Me.科目.Name = "科目"
        Me.科目.Text = "科目"
        '
        '插入分录
        '
        Me.插入分录.ImageIndex = 16
        Me.插入分录.Name = "插入分录"
        Me.插入分录.Text = "插入分录"
        '
        '删除分录
        '
        Me.删除分录.ImageIndex = 17
        Me.删除分录.Name = "删除分录"
        Me.删除分录.Text = "删除分录"
        '
        '复制分录
        '
        Me.复制分录.ImageIndex = 3
        Me.复制分录.Name = "复制分录"
        Me.复制分录.Text = "复制分录"
        '
        '粘贴分录
        '
        Me.粘贴分录.ImageIndex = 4
        Me.粘贴分录.Name = "粘贴分录"
        Me.粘贴分录.Text = "粘贴分录"
        '
        '第一张凭证
        '
        Me.第一张凭证.Enabled = False
        Me.第一张凭证.ImageIndex = 8
        Me.第一张凭证.Name = "第一张凭证"
        Me.第一张凭证.Text = "第一张凭证"
        '
        '上一张凭证
        '
        Me.上一张凭证.Enabled = False
        Me.上一张凭证.ImageIndex = 9
        Me.上一张凭证.Name = "上一张凭证"
        Me.上一张凭证.Text = "上一张凭证"
        '
        '下一张凭证
        '
        Me.下一张凭证.Enabled = False
        Me.下一张凭证.ImageIndex = 10
        Me.下一张凭证.Name = "下一张凭证"
        Me.下一张凭证.Text = "下一张凭证"
        '
        '最后一张凭证
        '
        Me.最后一张凭证.Enabled = False
        Me.最后一张凭证.ImageIndex = 11
        Me.最后一张凭证.Name = "最后一张凭证"
        Me.最后一张凭证.Text = "最后一张凭证"
        '
        '自动找平
        '
        Me.自动找平.ImageIndex = 14
        Me.自动找平.Name = "自动找平"
        Me.自动找平.Text = "自动找平"
        '
        '借贷方切换
        '
        Me.借贷方切换.ImageIndex = 13
        Me.借贷方切换.Name = "借贷方切换"
        Me.借贷方切换.Text = "借贷方切换"
        '
        '辅助项目
        '
        Me.辅助项目.Name = "辅助项目"
        Me.辅助项目.Text = "辅助"
        '
        '编辑
        '
        Me.编辑.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink21, Me.C1CommandLink22, Me.C1CommandLink23, Me.C1CommandLink25, Me.C1CommandLink26, Me.C1CommandLink31})
        Me.编辑.HideNonRecentLinks = False
        Me.编辑.Name = "编辑"
        Me.编辑.Text = "编辑(&E)"
        Me.编辑.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.插入分录
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.删除分录
        Me.C1CommandLink22.SortOrder = 1
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.复制分录
        Me.C1CommandLink23.SortOrder = 2
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.粘贴分录
        Me.C1CommandLink25.SortOrder = 3
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.自动找平
        Me.C1CommandLink26.Delimiter = True
        Me.C1CommandLink26.SortOrder = 4
        '
        'C1CommandLink31
        '
        Me.C1CommandLink31.Command = Me.借贷方切换
        Me.C1CommandLink31.SortOrder = 5
        '
        '查看
        '
        Me.查看.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink34, Me.C1CommandLink35, Me.C1CommandLink36, Me.C1CommandLink37, Me.C1CommandLink38})
        Me.查看.HideNonRecentLinks = False
        Me.查看.Name = "查看"
        Me.查看.Text = "查看(&V)"
        Me.查看.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink34
        '
        Me.C1CommandLink34.Command = Me.第一张凭证
        '
        'C1CommandLink35
        '
        Me.C1CommandLink35.Command = Me.上一张凭证
        Me.C1CommandLink35.SortOrder = 1
        '
        'C1CommandLink36
        '
        Me.C1CommandLink36.Command = Me.下一张凭证
        Me.C1CommandLink36.SortOrder = 2
        '
        'C1CommandLink37
        '
        Me.C1CommandLink37.Command = Me.最后一张凭证
        Me.C1CommandLink37.SortOrder = 3
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.科目
        Me.C1CommandLink38.Delimiter = True
        Me.C1CommandLink38.SortOrder = 4
        '
        '工具
        '
        Me.工具.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink41, Me.C1CommandLink42})
        Me.工具.HideNonRecentLinks = False
        Me.工具.Name = "工具"
        Me.工具.Text = "工具(&T)"
        Me.工具.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink41
        '
        Me.C1CommandLink41.Command = Me.计算器
        '
        '计算器
        '
        Me.计算器.ImageIndex = 5
        Me.计算器.Name = "计算器"
        Me.计算器.Text = "计算器"
        '
        'C1CommandLink42
        '
        Me.C1CommandLink42.Command = Me.粘贴计算结果
        Me.C1CommandLink42.SortOrder = 1
        '
        '粘贴计算结果
        '
        Me.粘贴计算结果.ImageIndex = 15
        Me.粘贴计算结果.Name = "粘贴计算结果"
        Me.粘贴计算结果.Text = "粘贴计算结果"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "(03,09).png")
        Me.ImageList1.Images.SetKeyName(6, "(22,29).png")
        Me.ImageList1.Images.SetKeyName(7, "(31,00).png")
        Me.ImageList1.Images.SetKeyName(8, "(29,01).png")
        Me.ImageList1.Images.SetKeyName(9, "(30,01).png")
        Me.ImageList1.Images.SetKeyName(10, "(31,01).png")
        Me.ImageList1.Images.SetKeyName(11, "(32,01).png")
        Me.ImageList1.Images.SetKeyName(12, "(06,01).png")
        Me.ImageList1.Images.SetKeyName(13, "(26,13).png")
        Me.ImageList1.Images.SetKeyName(14, "(41,48).png")
        Me.ImageList1.Images.SetKeyName(15, "(49,30).png")
        Me.ImageList1.Images.SetKeyName(16, "(18,15).png")
        Me.ImageList1.Images.SetKeyName(17, "(22,15).png")
        Me.ImageList1.Images.SetKeyName(18, "(08,05).png")
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.文件
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.编辑
        Me.C1CommandLink20.SortOrder = 1
        '
        'C1CommandLink33
        '
        Me.C1CommandLink33.Command = Me.查看
        Me.C1CommandLink33.SortOrder = 2
        '
        'C1CommandLink40
        '
        Me.C1CommandLink40.Command = Me.工具
        Me.C1CommandLink40.SortOrder = 3
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(736, 44)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = CType(2, C1.Win.C1Command.ButtonLayoutEnum)
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 45
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink8, Me.C1CommandLink15, Me.C1CommandLink28, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink17, Me.C1CommandLink32, Me.C1CommandLink5, Me.C1CommandLink24, Me.C1CommandLink27, Me.C1CommandLink6, Me.C1CommandLink7, Me.C1CommandLink29, Me.C1CommandLink30, Me.C1CommandLink9, Me.C1CommandLink10})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(722, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.保存
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.取消
        Me.C1CommandLink15.SortOrder = 1
        '
        'C1CommandLink28
        '
        Me.C1CommandLink28.Command = Me.审核
        Me.C1CommandLink28.Delimiter = True
        Me.C1CommandLink28.SortOrder = 2
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.打印
        Me.C1CommandLink3.Delimiter = True
        Me.C1CommandLink3.SortOrder = 3
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.预览
        Me.C1CommandLink4.SortOrder = 4
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.插入分录
        Me.C1CommandLink17.Delimiter = True
        Me.C1CommandLink17.SortOrder = 5
        Me.C1CommandLink17.Text = "插入"
        '
        'C1CommandLink32
        '
        Me.C1CommandLink32.Command = Me.删除分录
        Me.C1CommandLink32.SortOrder = 6
        Me.C1CommandLink32.Text = "删除"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.复制分录
        Me.C1CommandLink5.SortOrder = 7
        Me.C1CommandLink5.Text = "复制"
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.粘贴分录
        Me.C1CommandLink24.SortOrder = 8
        Me.C1CommandLink24.Text = "粘贴"
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.Command = Me.第一张凭证
        Me.C1CommandLink27.Delimiter = True
        Me.C1CommandLink27.SortOrder = 9
        Me.C1CommandLink27.Text = "第一"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.上一张凭证
        Me.C1CommandLink6.SortOrder = 10
        Me.C1CommandLink6.Text = "上一"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.下一张凭证
        Me.C1CommandLink7.SortOrder = 11
        Me.C1CommandLink7.Text = "下一"
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.Command = Me.最后一张凭证
        Me.C1CommandLink29.SortOrder = 12
        Me.C1CommandLink29.Text = "最后"
        '
        'C1CommandLink30
        '
        Me.C1CommandLink30.Command = Me.科目
        Me.C1CommandLink30.Delimiter = True
        Me.C1CommandLink30.SortOrder = 13
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.自动找平
        Me.C1CommandLink9.Delimiter = True
        Me.C1CommandLink9.SortOrder = 14
        Me.C1CommandLink9.Text = "找平"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.借贷方切换
        Me.C1CommandLink10.SortOrder = 15
        Me.C1CommandLink10.Text = "借贷"
        '
        'Lblname
        '
        Me.Lblname.AutoSize = True
        Me.Lblname.Font = New System.Drawing.Font("黑体", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lblname.ForeColor = System.Drawing.Color.DarkOrange
        Me.Lblname.Location = New System.Drawing.Point(257, 74)
        Me.Lblname.Name = "Lblname"
        Me.Lblname.Size = New System.Drawing.Size(223, 29)
        Me.Lblname.TabIndex = 4
        Me.Lblname.Text = "记　账　凭　证"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(281, 120)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 12)
        Me.Label51.TabIndex = 105
        Me.Label51.Text = "日期："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(680, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(596, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "字第"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "附单据："
        '
        '附单据
        '
        Me.附单据.Location = New System.Drawing.Point(90, 116)
        Me.附单据.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.附单据.Name = "附单据"
        Me.附单据.Size = New System.Drawing.Size(49, 21)
        Me.附单据.TabIndex = 106
        '
        '凭证号
        '
        Me.凭证号.Location = New System.Drawing.Point(628, 116)
        Me.凭证号.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.凭证号.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.凭证号.Name = "凭证号"
        Me.凭证号.Size = New System.Drawing.Size(49, 21)
        Me.凭证号.TabIndex = 107
        Me.凭证号.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '凭证字
        '
        Me.凭证字.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.凭证字.FormattingEnabled = True
        Me.凭证字.Location = New System.Drawing.Point(543, 116)
        Me.凭证字.Name = "凭证字"
        Me.凭证字.Size = New System.Drawing.Size(47, 20)
        Me.凭证字.TabIndex = 108
        '
        '日期
        '
        Me.日期.CustomFormat = "yyyy年MM月dd日"
        Me.日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.日期.Location = New System.Drawing.Point(319, 116)
        Me.日期.Name = "日期"
        Me.日期.ShowUpDown = True
        Me.日期.Size = New System.Drawing.Size(116, 21)
        Me.日期.TabIndex = 109
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label38.Location = New System.Drawing.Point(622, 200)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1, 274)
        Me.Label38.TabIndex = 151
        Me.Label38.Text = "Label38"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(613, 200)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(1, 274)
        Me.Label39.TabIndex = 150
        Me.Label39.Text = "Label39"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label40.Location = New System.Drawing.Point(604, 200)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(1, 274)
        Me.Label40.TabIndex = 149
        Me.Label40.Text = "Label40"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label41.Location = New System.Drawing.Point(649, 200)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(1, 274)
        Me.Label41.TabIndex = 148
        Me.Label41.Text = "Label41"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(640, 200)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(1, 274)
        Me.Label42.TabIndex = 147
        Me.Label42.Text = "Label42"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label43.Location = New System.Drawing.Point(631, 200)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1, 274)
        Me.Label43.TabIndex = 146
        Me.Label43.Text = "Label43"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(694, 200)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(1, 274)
        Me.Label44.TabIndex = 145
        Me.Label44.Text = "Label44"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label45.Location = New System.Drawing.Point(685, 200)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(1, 274)
        Me.Label45.TabIndex = 144
        Me.Label45.Text = "Label45"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label46.Location = New System.Drawing.Point(676, 200)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(1, 274)
        Me.Label46.TabIndex = 143
        Me.Label46.Text = "Label46"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Green
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label47.Location = New System.Drawing.Point(667, 200)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(1, 274)
        Me.Label47.TabIndex = 142
        Me.Label47.Text = "Label47"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label48.Location = New System.Drawing.Point(658, 200)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(1, 274)
        Me.Label48.TabIndex = 141
        Me.Label48.Text = "Label48"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label49.Location = New System.Drawing.Point(703, 200)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(1, 274)
        Me.Label49.TabIndex = 140
        Me.Label49.Text = "Label49"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label35.Location = New System.Drawing.Point(504, 200)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(1, 274)
        Me.Label35.TabIndex = 139
        Me.Label35.Text = "Label35"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Green
        Me.Label36.Location = New System.Drawing.Point(495, 200)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(1, 274)
        Me.Label36.TabIndex = 138
        Me.Label36.Text = "Label36"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label37.Location = New System.Drawing.Point(486, 200)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(1, 274)
        Me.Label37.TabIndex = 137
        Me.Label37.Text = "Label37"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label34.Location = New System.Drawing.Point(531, 200)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(1, 274)
        Me.Label34.TabIndex = 136
        Me.Label34.Text = "Label34"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Green
        Me.Label33.Location = New System.Drawing.Point(522, 200)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(1, 274)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Label33"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label32.Location = New System.Drawing.Point(513, 200)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1, 274)
        Me.Label32.TabIndex = 134
        Me.Label32.Text = "Label32"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(576, 200)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(1, 274)
        Me.Label31.TabIndex = 133
        Me.Label31.Text = "Label31"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label30.ForeColor = System.Drawing.SystemColors.Control
        Me.Label30.Location = New System.Drawing.Point(567, 200)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(1, 274)
        Me.Label30.TabIndex = 132
        Me.Label30.Text = "Label30"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label29.Location = New System.Drawing.Point(558, 200)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(1, 274)
        Me.Label29.TabIndex = 131
        Me.Label29.Text = "Label29"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Green
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label28.Location = New System.Drawing.Point(549, 200)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(1, 274)
        Me.Label28.TabIndex = 130
        Me.Label28.Text = "Label28"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label27.Location = New System.Drawing.Point(540, 200)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(1, 274)
        Me.Label27.TabIndex = 129
        Me.Label27.Text = "Label27"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label26.Location = New System.Drawing.Point(585, 200)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(1, 274)
        Me.Label26.TabIndex = 128
        Me.Label26.Text = "Label26"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(20, 379)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(695, 1)
        Me.Label24.TabIndex = 126
        Me.Label24.Text = "Label24"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(20, 334)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(695, 1)
        Me.Label23.TabIndex = 125
        Me.Label23.Text = "Label23"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(20, 289)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(695, 1)
        Me.Label18.TabIndex = 124
        Me.Label18.Text = "Label18"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(20, 244)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(695, 1)
        Me.Label17.TabIndex = 123
        Me.Label17.Text = "Label17"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(594, 150)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1, 325)
        Me.Label16.TabIndex = 118
        Me.Label16.Text = "Label16"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(477, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(1, 325)
        Me.Label15.TabIndex = 117
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(184, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1, 275)
        Me.Label14.TabIndex = 116
        Me.Label14.Text = "Label14"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(20, 424)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(695, 1)
        Me.Label13.TabIndex = 115
        Me.Label13.Text = "Label13"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(20, 199)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(695, 1)
        Me.Label12.TabIndex = 114
        Me.Label12.Text = "Label12"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(714, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1, 325)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Label8"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 325)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(20, 474)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(695, 1)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(20, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(695, 1)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Label5"
        '
        'DFsum
        '
        Me.DFsum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DFsum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DFsum.Location = New System.Drawing.Point(596, 426)
        Me.DFsum.Name = "DFsum"
        Me.DFsum.Size = New System.Drawing.Size(122, 47)
        Me.DFsum.TabIndex = 153
        Me.DFsum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MyCursor
        '
        Me.MyCursor.BackColor = System.Drawing.SystemColors.Window
        Me.MyCursor.Font = New System.Drawing.Font("宋体", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyCursor.Location = New System.Drawing.Point(570, 230)
        Me.MyCursor.Name = "MyCursor"
        Me.MyCursor.Size = New System.Drawing.Size(6, 6)
        Me.MyCursor.TabIndex = 154
        Me.MyCursor.Text = "▲"
        Me.MyCursor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lblzy
        '
        Me.Lblzy.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Lblzy.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lblzy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblzy.Location = New System.Drawing.Point(20, 150)
        Me.Lblzy.Name = "Lblzy"
        Me.Lblzy.Size = New System.Drawing.Size(165, 50)
        Me.Lblzy.TabIndex = 119
        Me.Lblzy.Text = "摘　　要"
        Me.Lblzy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lblkjkm
        '
        Me.Lblkjkm.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Lblkjkm.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lblkjkm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblkjkm.Location = New System.Drawing.Point(184, 149)
        Me.Lblkjkm.Name = "Lblkjkm"
        Me.Lblkjkm.Size = New System.Drawing.Size(296, 51)
        Me.Lblkjkm.TabIndex = 120
        Me.Lblkjkm.Text = "会　计　科　目"
        Me.Lblkjkm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbljf
        '
        Me.Lbljf.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Lbljf.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbljf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbljf.Location = New System.Drawing.Point(477, 150)
        Me.Lbljf.Name = "Lbljf"
        Me.Lbljf.Size = New System.Drawing.Size(118, 50)
        Me.Lbljf.TabIndex = 121
        Me.Lbljf.Text = "借方金额"
        Me.Lbljf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbldf
        '
        Me.Lbldf.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Lbldf.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbldf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbldf.Location = New System.Drawing.Point(594, 150)
        Me.Lbldf.Name = "Lbldf"
        Me.Lbldf.Size = New System.Drawing.Size(121, 50)
        Me.Lbldf.TabIndex = 122
        Me.Lbldf.Text = "贷方金额"
        Me.Lbldf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lblhj
        '
        Me.Lblhj.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Lblhj.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lblhj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblhj.Location = New System.Drawing.Point(21, 425)
        Me.Lblhj.Name = "Lblhj"
        Me.Lblhj.Size = New System.Drawing.Size(456, 49)
        Me.Lblhj.TabIndex = 127
        Me.Lblhj.Text = "合　　计"
        Me.Lblhj.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JFsum
        '
        Me.JFsum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JFsum.ForeColor = System.Drawing.Color.White
        Me.JFsum.Location = New System.Drawing.Point(475, 427)
        Me.JFsum.Name = "JFsum"
        Me.JFsum.Size = New System.Drawing.Size(125, 47)
        Me.JFsum.TabIndex = 152
        Me.JFsum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblzh
        '
        Me.Lblzh.AutoSize = True
        Me.Lblzh.Font = New System.Drawing.Font("黑体", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lblzh.ForeColor = System.Drawing.Color.Red
        Me.Lblzh.Location = New System.Drawing.Point(17, 482)
        Me.Lblzh.Name = "Lblzh"
        Me.Lblzh.Size = New System.Drawing.Size(73, 29)
        Me.Lblzh.TabIndex = 161
        Me.Lblzh.Text = "作废"
        Me.Lblzh.Visible = False
        '
        'Lblzd
        '
        Me.Lblzd.AutoSize = True
        Me.Lblzd.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Lblzd.Location = New System.Drawing.Point(604, 490)
        Me.Lblzd.Name = "Lblzd"
        Me.Lblzd.Size = New System.Drawing.Size(23, 12)
        Me.Lblzd.TabIndex = 160
        Me.Lblzd.Text = "aaa"
        '
        'Lblgz
        '
        Me.Lblgz.AutoSize = True
        Me.Lblgz.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Lblgz.Location = New System.Drawing.Point(362, 490)
        Me.Lblgz.Name = "Lblgz"
        Me.Lblgz.Size = New System.Drawing.Size(29, 12)
        Me.Lblgz.TabIndex = 159
        Me.Lblgz.Text = "李四"
        '
        'Lblsh
        '
        Me.Lblsh.AutoSize = True
        Me.Lblsh.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Lblsh.Location = New System.Drawing.Point(483, 490)
        Me.Lblsh.Name = "Lblsh"
        Me.Lblsh.Size = New System.Drawing.Size(29, 12)
        Me.Lblsh.TabIndex = 158
        Me.Lblsh.Text = "张三"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(566, 490)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 157
        Me.Label11.Text = "制单："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(324, 490)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 156
        Me.Label10.Text = "过账："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(445, 490)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 155
        Me.Label9.Text = "审核："
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.C1FlexGrid1.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.C1FlexGrid1.Location = New System.Drawing.Point(21, 200)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 5
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.Fixed = 0
        Me.C1FlexGrid1.Rows.MaxSize = 45
        Me.C1FlexGrid1.Rows.MinSize = 45
        Me.C1FlexGrid1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.Size = New System.Drawing.Size(714, 225)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 162
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.System
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        '会计科目
        '
        Me.会计科目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.会计科目.Location = New System.Drawing.Point(209, 217)
        Me.会计科目.Name = "会计科目"
        Me.会计科目.Size = New System.Drawing.Size(113, 19)
        Me.会计科目.TabIndex = 166
        Me.会计科目.Tag = Nothing
        Me.会计科目.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.会计科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        '摘要
        '
        Me.摘要.AutoSize = False
        Me.摘要.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.摘要.Location = New System.Drawing.Point(74, 220)
        Me.摘要.Multiline = True
        Me.摘要.Name = "摘要"
        Me.摘要.Size = New System.Drawing.Size(65, 21)
        Me.摘要.TabIndex = 170
        Me.摘要.Tag = Nothing
        Me.摘要.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.摘要.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "结算方式："
        '
        '结算类科目
        '
        Me.结算类科目.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.结算类科目.Controls.Add(Me.结算日期)
        Me.结算类科目.Controls.Add(Me.Label21)
        Me.结算类科目.Controls.Add(Me.结算号)
        Me.结算类科目.Controls.Add(Me.结算方式)
        Me.结算类科目.Controls.Add(Me.Label20)
        Me.结算类科目.Controls.Add(Me.Label19)
        Me.结算类科目.Controls.Add(Me.Label1)
        Me.结算类科目.Location = New System.Drawing.Point(21, 425)
        Me.结算类科目.Name = "结算类科目"
        Me.结算类科目.Size = New System.Drawing.Size(456, 49)
        Me.结算类科目.TabIndex = 173
        Me.结算类科目.Visible = False
        '
        '结算日期
        '
        Me.结算日期.Calendar.AnnuallyBoldedDates = New Date(-1) {}
        Me.结算日期.Calendar.BoldedDates = New Date(-1) {}
        Me.结算日期.Calendar.ClearText = "&清除"
        Me.结算日期.Calendar.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.结算日期.Calendar.Margin = New System.Windows.Forms.Padding(0)
        Me.结算日期.Calendar.MonthlyBoldedDates = New Date(-1) {}
        Me.结算日期.Calendar.SelectedDate = New Date(2009, 4, 6, 0, 0, 0, 0)
        Me.结算日期.Calendar.ShowTodayButton = False
        Me.结算日期.Calendar.TodayText = "&今天"
        Me.结算日期.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.System
        Me.结算日期.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.System
        Me.结算日期.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.结算日期.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.结算日期.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.结算日期.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.结算日期.EmptyAsNull = True
        Me.结算日期.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.结算日期.Location = New System.Drawing.Point(340, 14)
        Me.结算日期.Name = "结算日期"
        Me.结算日期.Size = New System.Drawing.Size(85, 21)
        Me.结算日期.TabIndex = 175
        Me.结算日期.Tag = Nothing
        Me.结算日期.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.结算日期.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(426, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 12)
        Me.Label21.TabIndex = 178
        Me.Label21.Text = "合计"
        '
        '结算号
        '
        Me.结算号.Location = New System.Drawing.Point(193, 14)
        Me.结算号.Name = "结算号"
        Me.结算号.Size = New System.Drawing.Size(85, 21)
        Me.结算号.TabIndex = 176
        '
        '结算方式
        '
        Me.结算方式.FormattingEnabled = True
        Me.结算方式.Location = New System.Drawing.Point(59, 14)
        Me.结算方式.Name = "结算方式"
        Me.结算方式.Size = New System.Drawing.Size(85, 20)
        Me.结算方式.TabIndex = 175
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(280, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 12)
        Me.Label20.TabIndex = 174
        Me.Label20.Text = "结算日期："
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(144, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 173
        Me.Label19.Text = "结算号："
        '
        '数量金额核算
        '
        Me.数量金额核算.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.数量金额核算.Controls.Add(Me.单价)
        Me.数量金额核算.Controls.Add(Me.数量)
        Me.数量金额核算.Controls.Add(Me.Label22)
        Me.数量金额核算.Controls.Add(Me.Label50)
        Me.数量金额核算.Controls.Add(Me.Label52)
        Me.数量金额核算.Location = New System.Drawing.Point(21, 425)
        Me.数量金额核算.Name = "数量金额核算"
        Me.数量金额核算.Size = New System.Drawing.Size(456, 49)
        Me.数量金额核算.TabIndex = 174
        Me.数量金额核算.Visible = False
        '
        '单价
        '
        Me.单价.DecimalPlaces = 2
        Me.单价.Location = New System.Drawing.Point(294, 14)
        Me.单价.Maximum = New Decimal(New Integer() {1215752192, 23, 0, 0})
        Me.单价.Name = "单价"
        Me.单价.Size = New System.Drawing.Size(89, 21)
        Me.单价.TabIndex = 180
        Me.单价.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '数量
        '
        Me.数量.Location = New System.Drawing.Point(120, 14)
        Me.数量.Maximum = New Decimal(New Integer() {1215752192, 23, 0, 0})
        Me.数量.Name = "数量"
        Me.数量.Size = New System.Drawing.Size(89, 21)
        Me.数量.TabIndex = 179
        Me.数量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(426, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 12)
        Me.Label22.TabIndex = 178
        Me.Label22.Text = "合计"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(247, 18)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 12)
        Me.Label50.TabIndex = 173
        Me.Label50.Text = "单价："
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(73, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(41, 12)
        Me.Label52.TabIndex = 172
        Me.Label52.Text = "数量："
        '
        'Frm财务处理_记账凭证
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(736, 517)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Lblzh)
        Me.Controls.Add(Me.Lblzd)
        Me.Controls.Add(Me.Lblgz)
        Me.Controls.Add(Me.Lblsh)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DFsum)
        Me.Controls.Add(Me.Lblzy)
        Me.Controls.Add(Me.Lblkjkm)
        Me.Controls.Add(Me.Lbljf)
        Me.Controls.Add(Me.Lbldf)
        Me.Controls.Add(Me.JFsum)
        Me.Controls.Add(Me.日期)
        Me.Controls.Add(Me.凭证字)
        Me.Controls.Add(Me.附单据)
        Me.Controls.Add(Me.凭证号)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Lblname)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.摘要)
        Me.Controls.Add(Me.MyCursor)
        Me.Controls.Add(Me.会计科目)
        Me.Controls.Add(Me.Lblhj)
        Me.Controls.Add(Me.数量金额核算)
        Me.Controls.Add(Me.结算类科目)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm财务处理_记账凭证"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "记账凭证"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.附单据, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.凭证号, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.会计科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.摘要, System.ComponentModel.ISupportInitialize).EndInit()
        Me.结算类科目.ResumeLayout(False)
        Me.结算类科目.PerformLayout()
        CType(Me.结算日期, System.ComponentModel.ISupportInitialize).EndInit()
        Me.数量金额核算.ResumeLayout(False)
        Me.数量金额核算.PerformLayout()
        CType(Me.单价, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.数量, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
