Partial Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm固定资产_固定资产卡片))
Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
Me.保存 = New C1.Win.C1Command.C1Command
Me.取消 = New C1.Win.C1Command.C1Command
Me.审核 = New C1.Win.C1Command.C1Command
Me.打印 = New C1.Win.C1Command.C1Command
Me.预览 = New C1.Win.C1Command.C1Command
Me.文件 = New C1.Win.C1Command.C1CommandMenu
Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
Me.新增 = New C1.Win.C1Command.C1Command
Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
Me.页面设置 = New C1.Win.C1Command.C1Command
Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
Me.关闭 = New C1.Win.C1Command.C1Command
Me.第一张卡片 = New C1.Win.C1Command.C1Command
Me.上一张卡片 = New C1.Win.C1Command.C1Command
Me.下一张卡片 = New C1.Win.C1Command.C1Command
Me.最后一张卡片 = New C1.Win.C1Command.C1Command
Me.查看 = New C1.Win.C1Command.C1CommandMenu
Me.C1CommandLink34 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink35 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink36 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink37 = New C1.Win.C1Command.C1CommandLink
Me.计算器 = New C1.Win.C1Command.C1Command
Me.工具 = New C1.Win.C1Command.C1CommandMenu
Me.C1CommandLink41 = New C1.Win.C1Command.C1CommandLink
Me.附属设备 = New C1.Win.C1Command.C1Command
Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink33 = New C1.Win.C1Command.C1CommandLink
Me.C1CommandLink40 = New C1.Win.C1Command.C1CommandLink
Me.Lblname = New System.Windows.Forms.Label
Me.制单人 = New System.Windows.Forms.Label
Me.审核人 = New System.Windows.Forms.Label
Me.Label11 = New System.Windows.Forms.Label
Me.Label9 = New System.Windows.Forms.Label
Me.资产编码 = New C1.Win.C1Input.C1TextBox
Me.资产名称 = New C1.Win.C1Input.C1TextBox
Me.变动日期 = New C1.Win.C1Input.C1DateEdit
Me.资产类别 = New C1.Win.C1Input.C1DropDownControl
Me.变动方式 = New C1.Win.C1Input.C1DropDownControl
Me.经济用途 = New C1.Win.C1Input.C1DropDownControl
Me.计量单位 = New C1.Win.C1Input.C1DropDownControl
Me.数量 = New C1.Win.C1Input.C1NumericEdit
Me.存放地点 = New C1.Win.C1Input.C1DropDownControl
Me.原值 = New C1.Win.C1Input.C1TextBox
Me.期初累计折旧 = New C1.Win.C1Input.C1TextBox
Me.预计净残值 = New C1.Win.C1Input.C1TextBox
Me.预计使用期数 = New C1.Win.C1Input.C1NumericEdit
Me.期初已使用期间数 = New C1.Win.C1Input.C1NumericEdit
Me.开始使用日期 = New C1.Win.C1Input.C1DateEdit
Me.固定资产科目 = New C1.Win.C1Input.C1DropDownControl
Me.累计折旧科目 = New C1.Win.C1Input.C1DropDownControl
Me.折旧方法 = New C1.Win.C1Input.C1DropDownControl
Me.折旧费用科目 = New C1.Win.C1Input.C1DropDownControl
Me.使用部门 = New C1.Win.C1Input.C1DropDownControl
Me.使用状态 = New C1.Win.C1Input.C1DropDownControl
Me.减值准备 = New C1.Win.C1Input.C1TextBox
Me.净值 = New C1.Win.C1Input.C1TextBox
Me.工作量单位 = New C1.Win.C1Input.C1TextBox
Me.净额 = New C1.Win.C1Input.C1TextBox
Me.累计折旧 = New C1.Win.C1Input.C1TextBox
Me.已使用期间数 = New C1.Win.C1Input.C1TextBox
Me.C1Label1 = New C1.Win.C1Input.C1Label
Me.C1Label2 = New C1.Win.C1Input.C1Label
Me.C1Label3 = New C1.Win.C1Input.C1Label
Me.LblDate = New C1.Win.C1Input.C1Label
Me.LblStyle = New C1.Win.C1Input.C1Label
Me.C1Label6 = New C1.Win.C1Input.C1Label
Me.C1Label7 = New C1.Win.C1Input.C1Label
Me.C1Label8 = New C1.Win.C1Input.C1Label
Me.C1Label9 = New C1.Win.C1Input.C1Label
Me.C1Label10 = New C1.Win.C1Input.C1Label
Me.C1Label11 = New C1.Win.C1Input.C1Label
Me.C1Label12 = New C1.Win.C1Input.C1Label
Me.Lbl预计使用期数 = New C1.Win.C1Input.C1Label
Me.Lbl已使用期数 = New C1.Win.C1Input.C1Label
Me.C1Label15 = New C1.Win.C1Input.C1Label
Me.C1Label16 = New C1.Win.C1Input.C1Label
Me.C1Label17 = New C1.Win.C1Input.C1Label
Me.C1Label18 = New C1.Win.C1Input.C1Label
Me.C1Label19 = New C1.Win.C1Input.C1Label
Me.C1Label20 = New C1.Win.C1Input.C1Label
Me.C1Label21 = New C1.Win.C1Input.C1Label
Me.C1Label22 = New C1.Win.C1Input.C1Label
Me.C1Label23 = New C1.Win.C1Input.C1Label
Me.C1Label24 = New C1.Win.C1Input.C1Label
Me.C1Label25 = New C1.Win.C1Input.C1Label
CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.C1CommandDock1.SuspendLayout()
CType(Me.资产编码, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.资产名称, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.变动日期, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.资产类别, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.变动方式, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.经济用途, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.计量单位, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.数量, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.存放地点, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.原值, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.期初累计折旧, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.预计净残值, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.预计使用期数, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.期初已使用期间数, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.开始使用日期, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.固定资产科目, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.累计折旧科目, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.折旧方法, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.折旧费用科目, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.使用部门, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.使用状态, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.减值准备, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.净值, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.工作量单位, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.净额, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.累计折旧, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.已使用期间数, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label3, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.LblDate, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.LblStyle, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label6, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label7, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label8, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label9, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label10, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label11, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label12, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Lbl预计使用期数, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Lbl已使用期数, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label15, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label16, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label17, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label18, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label19, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label20, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label21, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label22, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label23, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label24, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.C1Label25, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'C1CommandHolder1
'
Me.C1CommandHolder1.Commands.Add(Me.保存)
Me.C1CommandHolder1.Commands.Add(Me.取消)
Me.C1CommandHolder1.Commands.Add(Me.审核)
Me.C1CommandHolder1.Commands.Add(Me.打印)
Me.C1CommandHolder1.Commands.Add(Me.预览)
Me.C1CommandHolder1.Commands.Add(Me.文件)
Me.C1CommandHolder1.Commands.Add(Me.关闭)
Me.C1CommandHolder1.Commands.Add(Me.第一张卡片)
Me.C1CommandHolder1.Commands.Add(Me.上一张卡片)
Me.C1CommandHolder1.Commands.Add(Me.下一张卡片)
Me.C1CommandHolder1.Commands.Add(Me.最后一张卡片)
Me.C1CommandHolder1.Commands.Add(Me.查看)
Me.C1CommandHolder1.Commands.Add(Me.计算器)
Me.C1CommandHolder1.Commands.Add(Me.工具)
Me.C1CommandHolder1.Commands.Add(Me.页面设置)
Me.C1CommandHolder1.Commands.Add(Me.附属设备)
Me.C1CommandHolder1.Commands.Add(Me.新增)
Me.C1CommandHolder1.ImageList = Me.ImageList1
Me.C1CommandHolder1.Owner = Me
Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
'
'保存
'
Me.保存.ImageIndex = 0
Me.保存.Name = "保存"
Me.保存.Text = "保存"
'
'取消
'
Me.取消.ImageIndex = 12
Me.取消.Name = "取消"
Me.取消.Text = "取消"
'
'审核
'
Me.审核.Enabled = False
Me.审核.ImageIndex = 6
Me.审核.Name = "审核"
Me.审核.Text = "审核"
'
'打印
'
Me.打印.ImageIndex = 1
Me.打印.Name = "打印"
Me.打印.Text = "打印"
'
'预览
'
Me.预览.ImageIndex = 2
Me.预览.Name = "预览"
Me.预览.Text = "预览"
'
'文件
'
Me.文件.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink17, Me.C1CommandLink2, Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink5, Me.C1CommandLink14, Me.C1CommandLink16, Me.C1CommandLink19})
Me.文件.HideNonRecentLinks = False
Me.文件.Name = "文件"
Me.文件.Text = "文件(&F)"
Me.文件.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
'
'C1CommandLink17
'
Me.C1CommandLink17.Command = Me.新增
'
'新增
'
Me.新增.ImageIndex = 19
Me.新增.Name = "新增"
Me.新增.Text = "新增"
'
'C1CommandLink2
'
Me.C1CommandLink2.Command = Me.保存
Me.C1CommandLink2.Delimiter = True
Me.C1CommandLink2.SortOrder = 1
'
'C1CommandLink12
'
Me.C1CommandLink12.Command = Me.取消
Me.C1CommandLink12.SortOrder = 2
'
'C1CommandLink13
'
Me.C1CommandLink13.Command = Me.审核
Me.C1CommandLink13.Delimiter = True
Me.C1CommandLink13.SortOrder = 3
'
'C1CommandLink5
'
Me.C1CommandLink5.Command = Me.页面设置
Me.C1CommandLink5.Delimiter = True
Me.C1CommandLink5.SortOrder = 4
'
'页面设置
'
Me.页面设置.Name = "页面设置"
Me.页面设置.Text = "页面设置"
'
'C1CommandLink14
'
Me.C1CommandLink14.Command = Me.打印
Me.C1CommandLink14.SortOrder = 5
'
'C1CommandLink16
'
Me.C1CommandLink16.Command = Me.预览
Me.C1CommandLink16.SortOrder = 6
Me.C1CommandLink16.Text = "打印预览"
'
'C1CommandLink19
'
Me.C1CommandLink19.Command = Me.关闭
Me.C1CommandLink19.Delimiter = True
Me.C1CommandLink19.SortOrder = 7
'
'关闭
'
Me.关闭.Name = "关闭"
Me.关闭.Text = "关闭"
'
'第一张卡片
'
Me.第一张卡片.Enabled = False
Me.第一张卡片.ImageIndex = 8
Me.第一张卡片.Name = "第一张卡片"
Me.第一张卡片.Text = "第一张卡片"
'
'上一张卡片
'
Me.上一张卡片.Enabled = False
Me.上一张卡片.ImageIndex = 9
Me.上一张卡片.Name = "上一张卡片"
Me.上一张卡片.Text = "上一张卡片"
'
'下一张卡片
'
Me.下一张卡片.Enabled = False
Me.下一张卡片.ImageIndex = 10
Me.下一张卡片.Name = "下一张卡片"
Me.下一张卡片.Text = "下一张卡片"
'
'最后一张卡片
'
Me.最后一张卡片.Enabled = False
Me.最后一张卡片.ImageIndex = 11
Me.最后一张卡片.Name = "最后一张卡片"
Me.最后一张卡片.Text = "最后一张卡片"
'
'查看
'
Me.查看.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink34, Me.C1CommandLink35, Me.C1CommandLink36, Me.C1CommandLink37})
Me.查看.HideNonRecentLinks = False
Me.查看.Name = "查看"
Me.查看.Text = "查看(&V)"
Me.查看.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
'
'C1CommandLink34
'
Me.C1CommandLink34.Command = Me.第一张卡片
'
'C1CommandLink35
'
Me.C1CommandLink35.Command = Me.上一张卡片
Me.C1CommandLink35.SortOrder = 1
'
'C1CommandLink36
'
Me.C1CommandLink36.Command = Me.下一张卡片
Me.C1CommandLink36.SortOrder = 2
'
'C1CommandLink37
'
Me.C1CommandLink37.Command = Me.最后一张卡片
Me.C1CommandLink37.SortOrder = 3
'
'计算器
'
Me.计算器.ImageIndex = 5
Me.计算器.Name = "计算器"
Me.计算器.Text = "计算器"
'
'工具
'
Me.工具.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink41})
Me.工具.HideNonRecentLinks = False
Me.工具.Name = "工具"
Me.工具.Text = "工具(&T)"
Me.工具.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
'
'C1CommandLink41
'
Me.C1CommandLink41.Command = Me.计算器
'
'附属设备
'
Me.附属设备.ImageIndex = 18
Me.附属设备.Name = "附属设备"
Me.附属设备.Text = "附属设备"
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
Me.ImageList1.Images.SetKeyName(18, "(22,27).png")
Me.ImageList1.Images.SetKeyName(19, "新增.png")
'
'C1CommandDock1
'
Me.C1CommandDock1.AutoSize = False
Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
Me.C1CommandDock1.Id = 1
Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
Me.C1CommandDock1.Name = "C1CommandDock1"
Me.C1CommandDock1.Size = New System.Drawing.Size(739, 44)
'
'C1ToolBar1
'
Me.C1ToolBar1.AccessibleName = "Tool Bar"
Me.C1ToolBar1.ButtonLayoutHorz = CType(2, C1.Win.C1Command.ButtonLayoutEnum)
Me.C1ToolBar1.ButtonLookHorz = C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text
Me.C1ToolBar1.ButtonWidth = 60
Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink11, Me.C1CommandLink8, Me.C1CommandLink15, Me.C1CommandLink28, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink27, Me.C1CommandLink6, Me.C1CommandLink7, Me.C1CommandLink29, Me.C1CommandLink10, Me.C1CommandLink9})
Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
Me.C1ToolBar1.Movable = False
Me.C1ToolBar1.Name = "C1ToolBar1"
Me.C1ToolBar1.Size = New System.Drawing.Size(722, 43)
Me.C1ToolBar1.Text = "C1ToolBar1"
Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
'
'C1CommandLink11
'
Me.C1CommandLink11.Command = Me.新增
'
'C1CommandLink8
'
Me.C1CommandLink8.Command = Me.保存
Me.C1CommandLink8.Delimiter = True
Me.C1CommandLink8.SortOrder = 1
'
'C1CommandLink15
'
Me.C1CommandLink15.Command = Me.取消
Me.C1CommandLink15.SortOrder = 2
'
'C1CommandLink28
'
Me.C1CommandLink28.Command = Me.审核
Me.C1CommandLink28.Delimiter = True
Me.C1CommandLink28.SortOrder = 3
'
'C1CommandLink3
'
Me.C1CommandLink3.Command = Me.打印
Me.C1CommandLink3.Delimiter = True
Me.C1CommandLink3.SortOrder = 4
'
'C1CommandLink4
'
Me.C1CommandLink4.Command = Me.预览
Me.C1CommandLink4.SortOrder = 5
'
'C1CommandLink27
'
Me.C1CommandLink27.Command = Me.第一张卡片
Me.C1CommandLink27.Delimiter = True
Me.C1CommandLink27.SortOrder = 6
Me.C1CommandLink27.Text = "第一"
'
'C1CommandLink6
'
Me.C1CommandLink6.Command = Me.上一张卡片
Me.C1CommandLink6.SortOrder = 7
Me.C1CommandLink6.Text = "上一"
'
'C1CommandLink7
'
Me.C1CommandLink7.Command = Me.下一张卡片
Me.C1CommandLink7.SortOrder = 8
Me.C1CommandLink7.Text = "下一"
'
'C1CommandLink29
'
Me.C1CommandLink29.Command = Me.最后一张卡片
Me.C1CommandLink29.SortOrder = 9
Me.C1CommandLink29.Text = "最后"
'
'C1CommandLink10
'
Me.C1CommandLink10.Command = Me.附属设备
Me.C1CommandLink10.Delimiter = True
Me.C1CommandLink10.SortOrder = 10
'
'C1CommandLink9
'
Me.C1CommandLink9.Command = Me.计算器
Me.C1CommandLink9.Delimiter = True
Me.C1CommandLink9.SortOrder = 11
'
'C1MainMenu1
'
Me.C1MainMenu1.AccessibleName = "Menu Bar"
Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink33, Me.C1CommandLink40})
Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
Me.C1MainMenu1.Name = "C1MainMenu1"
Me.C1MainMenu1.Size = New System.Drawing.Size(739, 25)
Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
'
'C1CommandLink1
'
Me.C1CommandLink1.Command = Me.文件
'
'C1CommandLink33
'
Me.C1CommandLink33.Command = Me.查看
Me.C1CommandLink33.SortOrder = 1
'
'C1CommandLink40
'
Me.C1CommandLink40.Command = Me.工具
Me.C1CommandLink40.SortOrder = 2
'
'Lblname
'
Me.Lblname.AutoSize = True
Me.Lblname.Font = New System.Drawing.Font("黑体", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
Me.Lblname.ForeColor = System.Drawing.Color.DarkOrange
Me.Lblname.Location = New System.Drawing.Point(233, 85)
Me.Lblname.Name = "Lblname"
Me.Lblname.Size = New System.Drawing.Size(273, 29)
Me.Lblname.TabIndex = 1005
Me.Lblname.Text = "固 定 资 产 卡 片"
'
'制单人
'
Me.制单人.AutoSize = True
Me.制单人.ForeColor = System.Drawing.SystemColors.Highlight
Me.制单人.Location = New System.Drawing.Point(617, 419)
Me.制单人.Name = "制单人"
Me.制单人.Size = New System.Drawing.Size(0, 12)
Me.制单人.TabIndex = 100164
'
'审核人
'
Me.审核人.AutoSize = True
Me.审核人.ForeColor = System.Drawing.SystemColors.Highlight
Me.审核人.Location = New System.Drawing.Point(486, 419)
Me.审核人.Name = "审核人"
Me.审核人.Size = New System.Drawing.Size(0, 12)
Me.审核人.TabIndex = 100163
'
'Label11
'
Me.Label11.AutoSize = True
Me.Label11.Location = New System.Drawing.Point(579, 419)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(41, 12)
Me.Label11.TabIndex = 100162
Me.Label11.Text = "制单："
'
'Label9
'
Me.Label9.AutoSize = True
Me.Label9.Location = New System.Drawing.Point(448, 419)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(41, 12)
Me.Label9.TabIndex = 100100
Me.Label9.Text = "审核："
'
'资产编码
'
Me.资产编码.AutoSize = False
Me.资产编码.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.资产编码.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.资产编码.ForeColor = System.Drawing.SystemColors.ActiveCaption
Me.资产编码.Location = New System.Drawing.Point(344, 135)
Me.资产编码.Name = "资产编码"
Me.资产编码.Size = New System.Drawing.Size(141, 31)
Me.资产编码.TabIndex = 3
Me.资产编码.Tag = Nothing
Me.资产编码.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.资产编码.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'资产名称
'
Me.资产名称.AutoSize = False
Me.资产名称.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.资产名称.ForeColor = System.Drawing.SystemColors.WindowText
Me.资产名称.Location = New System.Drawing.Point(574, 135)
Me.资产名称.Name = "资产名称"
Me.资产名称.Size = New System.Drawing.Size(141, 31)
Me.资产名称.TabIndex = 5
Me.资产名称.Tag = Nothing
Me.资产名称.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.资产名称.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'变动日期
'
Me.变动日期.AutoSize = False
Me.变动日期.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.变动日期.Calendar.AnnuallyBoldedDates = New Date(-1) {}
Me.变动日期.Calendar.BoldedDates = New Date(-1) {}
Me.变动日期.Calendar.ClearText = "清除"
Me.变动日期.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
Me.变动日期.Calendar.Margin = New System.Windows.Forms.Padding(0)
Me.变动日期.Calendar.MonthlyBoldedDates = New Date(-1) {}
Me.变动日期.Calendar.SelectedDate = New Date(2009, 9, 2, 0, 0, 0, 0)
Me.变动日期.Calendar.ShowClearButton = False
Me.变动日期.Calendar.TodayText = "今天"
Me.变动日期.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
Me.变动日期.DisplayFormat.FormatType = CType(16, C1.Win.C1Input.FormatTypeEnum)
Me.变动日期.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
Me.变动日期.EmptyAsNull = True
Me.变动日期.ForeColor = System.Drawing.SystemColors.WindowText
Me.变动日期.FormatType = CType(16, C1.Win.C1Input.FormatTypeEnum)
Me.变动日期.Location = New System.Drawing.Point(114, 165)
Me.变动日期.Name = "变动日期"
Me.变动日期.Size = New System.Drawing.Size(141, 31)
Me.变动日期.TabIndex = 7
Me.变动日期.Tag = Nothing
Me.变动日期.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.变动日期.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
Me.变动日期.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'资产类别
'
Me.资产类别.AutoSize = False
Me.资产类别.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.资产类别.ForeColor = System.Drawing.SystemColors.WindowText
Me.资产类别.Location = New System.Drawing.Point(114, 135)
Me.资产类别.Name = "资产类别"
Me.资产类别.Size = New System.Drawing.Size(141, 31)
Me.资产类别.TabIndex = 1
Me.资产类别.Tag = Nothing
Me.资产类别.TextDetached = True
Me.资产类别.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.资产类别.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.资产类别.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'变动方式
'
Me.变动方式.AutoSize = False
Me.变动方式.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.变动方式.ForeColor = System.Drawing.SystemColors.WindowText
Me.变动方式.Location = New System.Drawing.Point(344, 165)
Me.变动方式.Name = "变动方式"
Me.变动方式.Size = New System.Drawing.Size(141, 31)
Me.变动方式.TabIndex = 9
Me.变动方式.Tag = Nothing
Me.变动方式.TextDetached = True
Me.变动方式.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.变动方式.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.变动方式.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'经济用途
'
Me.经济用途.AutoSize = False
Me.经济用途.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.经济用途.ForeColor = System.Drawing.SystemColors.WindowText
Me.经济用途.Location = New System.Drawing.Point(574, 165)
Me.经济用途.Name = "经济用途"
Me.经济用途.Size = New System.Drawing.Size(141, 31)
Me.经济用途.TabIndex = 11
Me.经济用途.Tag = Nothing
Me.经济用途.TextDetached = True
Me.经济用途.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.经济用途.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.经济用途.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'计量单位
'
Me.计量单位.AutoSize = False
Me.计量单位.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.计量单位.ForeColor = System.Drawing.SystemColors.WindowText
Me.计量单位.Location = New System.Drawing.Point(114, 195)
Me.计量单位.Name = "计量单位"
Me.计量单位.Size = New System.Drawing.Size(141, 31)
Me.计量单位.TabIndex = 13
Me.计量单位.Tag = Nothing
Me.计量单位.TextDetached = True
Me.计量单位.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.计量单位.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.计量单位.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'数量
'
Me.数量.AutoSize = False
Me.数量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.数量.EmptyAsNull = True
Me.数量.ForeColor = System.Drawing.SystemColors.WindowText
Me.数量.Location = New System.Drawing.Point(344, 195)
Me.数量.Name = "数量"
Me.数量.Size = New System.Drawing.Size(141, 31)
Me.数量.TabIndex = 15
Me.数量.Tag = Nothing
Me.数量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.数量.Value = New Decimal(New Integer() {1, 0, 0, 0})
Me.数量.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.数量.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.UpDown
Me.数量.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'存放地点
'
Me.存放地点.AutoSize = False
Me.存放地点.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.存放地点.ForeColor = System.Drawing.SystemColors.WindowText
Me.存放地点.Location = New System.Drawing.Point(574, 195)
Me.存放地点.Name = "存放地点"
Me.存放地点.Size = New System.Drawing.Size(141, 31)
Me.存放地点.TabIndex = 17
Me.存放地点.Tag = Nothing
Me.存放地点.TextDetached = True
Me.存放地点.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.存放地点.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.存放地点.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'原值
'
Me.原值.AutoSize = False
Me.原值.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.原值.DataType = GetType(Double)
Me.原值.ForeColor = System.Drawing.SystemColors.WindowText
Me.原值.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.原值.Location = New System.Drawing.Point(114, 225)
Me.原值.Name = "原值"
Me.原值.Size = New System.Drawing.Size(141, 31)
Me.原值.TabIndex = 19
Me.原值.Tag = Nothing
Me.原值.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.原值.Value = 0
Me.原值.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.原值.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'期初累计折旧
'
Me.期初累计折旧.AutoSize = False
Me.期初累计折旧.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.期初累计折旧.DataType = GetType(Double)
Me.期初累计折旧.ForeColor = System.Drawing.SystemColors.WindowText
Me.期初累计折旧.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.期初累计折旧.Location = New System.Drawing.Point(344, 225)
Me.期初累计折旧.Name = "期初累计折旧"
Me.期初累计折旧.Size = New System.Drawing.Size(141, 31)
Me.期初累计折旧.TabIndex = 100207
Me.期初累计折旧.Tag = Nothing
Me.期初累计折旧.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.期初累计折旧.Value = 0
Me.期初累计折旧.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.期初累计折旧.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'预计净残值
'
Me.预计净残值.AutoSize = False
Me.预计净残值.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.预计净残值.DataType = GetType(Double)
Me.预计净残值.ForeColor = System.Drawing.SystemColors.WindowText
Me.预计净残值.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.预计净残值.Location = New System.Drawing.Point(574, 225)
Me.预计净残值.Name = "预计净残值"
Me.预计净残值.Size = New System.Drawing.Size(141, 31)
Me.预计净残值.TabIndex = 23
Me.预计净残值.Tag = Nothing
Me.预计净残值.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.预计净残值.Value = 0
Me.预计净残值.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.预计净残值.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'预计使用期数
'
Me.预计使用期数.AutoSize = False
Me.预计使用期数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.预计使用期数.EmptyAsNull = True
Me.预计使用期数.ForeColor = System.Drawing.SystemColors.WindowText
Me.预计使用期数.Location = New System.Drawing.Point(114, 255)
Me.预计使用期数.Name = "预计使用期数"
Me.预计使用期数.Size = New System.Drawing.Size(141, 31)
Me.预计使用期数.TabIndex = 25
Me.预计使用期数.Tag = Nothing
Me.预计使用期数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.预计使用期数.Value = New Decimal(New Integer() {0, 0, 0, 0})
Me.预计使用期数.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.预计使用期数.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.UpDown
Me.预计使用期数.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'期初已使用期间数
'
Me.期初已使用期间数.AutoSize = False
Me.期初已使用期间数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.期初已使用期间数.EmptyAsNull = True
Me.期初已使用期间数.ForeColor = System.Drawing.SystemColors.WindowText
Me.期初已使用期间数.Location = New System.Drawing.Point(344, 255)
Me.期初已使用期间数.Name = "期初已使用期间数"
Me.期初已使用期间数.Size = New System.Drawing.Size(141, 31)
Me.期初已使用期间数.TabIndex = 100213
Me.期初已使用期间数.Tag = Nothing
Me.期初已使用期间数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.期初已使用期间数.Value = New Decimal(New Integer() {0, 0, 0, 0})
Me.期初已使用期间数.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.期初已使用期间数.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.UpDown
Me.期初已使用期间数.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'开始使用日期
'
Me.开始使用日期.AutoSize = False
Me.开始使用日期.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.开始使用日期.Calendar.AnnuallyBoldedDates = New Date(-1) {}
Me.开始使用日期.Calendar.BoldedDates = New Date(-1) {}
Me.开始使用日期.Calendar.ClearText = "清除"
Me.开始使用日期.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
Me.开始使用日期.Calendar.Margin = New System.Windows.Forms.Padding(0)
Me.开始使用日期.Calendar.MonthlyBoldedDates = New Date(-1) {}
Me.开始使用日期.Calendar.SelectedDate = New Date(2009, 9, 2, 0, 0, 0, 0)
Me.开始使用日期.Calendar.ShowClearButton = False
Me.开始使用日期.Calendar.TodayText = "今天"
Me.开始使用日期.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
Me.开始使用日期.DisplayFormat.FormatType = CType(16, C1.Win.C1Input.FormatTypeEnum)
Me.开始使用日期.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
Me.开始使用日期.EmptyAsNull = True
Me.开始使用日期.ForeColor = System.Drawing.SystemColors.WindowText
Me.开始使用日期.FormatType = CType(16, C1.Win.C1Input.FormatTypeEnum)
Me.开始使用日期.Location = New System.Drawing.Point(574, 255)
Me.开始使用日期.Name = "开始使用日期"
Me.开始使用日期.Size = New System.Drawing.Size(141, 31)
Me.开始使用日期.TabIndex = 29
Me.开始使用日期.Tag = Nothing
Me.开始使用日期.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.开始使用日期.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
Me.开始使用日期.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'固定资产科目
'
Me.固定资产科目.AutoSize = False
Me.固定资产科目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.固定资产科目.ForeColor = System.Drawing.SystemColors.WindowText
Me.固定资产科目.Location = New System.Drawing.Point(114, 285)
Me.固定资产科目.Name = "固定资产科目"
Me.固定资产科目.Size = New System.Drawing.Size(256, 31)
Me.固定资产科目.TabIndex = 31
Me.固定资产科目.Tag = Nothing
Me.固定资产科目.TextDetached = True
Me.固定资产科目.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.固定资产科目.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.固定资产科目.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'累计折旧科目
'
Me.累计折旧科目.AutoSize = False
Me.累计折旧科目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.累计折旧科目.ForeColor = System.Drawing.SystemColors.WindowText
Me.累计折旧科目.Location = New System.Drawing.Point(459, 285)
Me.累计折旧科目.Name = "累计折旧科目"
Me.累计折旧科目.Size = New System.Drawing.Size(256, 31)
Me.累计折旧科目.TabIndex = 33
Me.累计折旧科目.Tag = Nothing
Me.累计折旧科目.TextDetached = True
Me.累计折旧科目.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.累计折旧科目.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.累计折旧科目.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'折旧方法
'
Me.折旧方法.AutoSize = False
Me.折旧方法.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.折旧方法.ForeColor = System.Drawing.SystemColors.WindowText
Me.折旧方法.Location = New System.Drawing.Point(114, 345)
Me.折旧方法.Name = "折旧方法"
Me.折旧方法.Size = New System.Drawing.Size(141, 31)
Me.折旧方法.TabIndex = 39
Me.折旧方法.Tag = Nothing
Me.折旧方法.TextDetached = True
Me.折旧方法.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.折旧方法.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.折旧方法.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'折旧费用科目
'
Me.折旧费用科目.AutoSize = False
Me.折旧费用科目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.折旧费用科目.ForeColor = System.Drawing.SystemColors.WindowText
Me.折旧费用科目.Location = New System.Drawing.Point(114, 315)
Me.折旧费用科目.Name = "折旧费用科目"
Me.折旧费用科目.Size = New System.Drawing.Size(256, 31)
Me.折旧费用科目.TabIndex = 35
Me.折旧费用科目.Tag = Nothing
Me.折旧费用科目.TextDetached = True
Me.折旧费用科目.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.折旧费用科目.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.折旧费用科目.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'使用部门
'
Me.使用部门.AutoSize = False
Me.使用部门.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.使用部门.ForeColor = System.Drawing.SystemColors.WindowText
Me.使用部门.Location = New System.Drawing.Point(459, 315)
Me.使用部门.Name = "使用部门"
Me.使用部门.Size = New System.Drawing.Size(256, 31)
Me.使用部门.TabIndex = 37
Me.使用部门.Tag = Nothing
Me.使用部门.Text = "   "
Me.使用部门.TextDetached = True
Me.使用部门.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.使用部门.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.使用部门.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'使用状态
'
Me.使用状态.AutoSize = False
Me.使用状态.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.使用状态.ForeColor = System.Drawing.SystemColors.WindowText
Me.使用状态.Location = New System.Drawing.Point(114, 375)
Me.使用状态.Name = "使用状态"
Me.使用状态.Size = New System.Drawing.Size(141, 31)
Me.使用状态.TabIndex = 45
Me.使用状态.Tag = Nothing
Me.使用状态.TextDetached = True
Me.使用状态.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.使用状态.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
Me.使用状态.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'减值准备
'
Me.减值准备.AutoSize = False
Me.减值准备.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.减值准备.DataType = GetType(Double)
Me.减值准备.ForeColor = System.Drawing.SystemColors.WindowText
Me.减值准备.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.减值准备.Location = New System.Drawing.Point(344, 375)
Me.减值准备.Name = "减值准备"
Me.减值准备.Size = New System.Drawing.Size(141, 31)
Me.减值准备.TabIndex = 47
Me.减值准备.Tag = Nothing
Me.减值准备.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.减值准备.Value = 0
Me.减值准备.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.减值准备.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'净值
'
Me.净值.AutoSize = False
Me.净值.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
Me.净值.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.净值.DataType = GetType(Double)
Me.净值.DisabledForeColor = System.Drawing.Color.Red
Me.净值.Enabled = False
Me.净值.ForeColor = System.Drawing.SystemColors.WindowText
Me.净值.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.净值.Location = New System.Drawing.Point(574, 345)
Me.净值.Name = "净值"
Me.净值.Size = New System.Drawing.Size(141, 31)
Me.净值.TabIndex = 43
Me.净值.Tag = Nothing
Me.净值.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.净值.Value = 0
Me.净值.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.净值.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'工作量单位
'
Me.工作量单位.AutoSize = False
Me.工作量单位.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.工作量单位.ForeColor = System.Drawing.SystemColors.WindowText
Me.工作量单位.Location = New System.Drawing.Point(344, 345)
Me.工作量单位.Name = "工作量单位"
Me.工作量单位.Size = New System.Drawing.Size(141, 31)
Me.工作量单位.TabIndex = 41
Me.工作量单位.Tag = Nothing
Me.工作量单位.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.工作量单位.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'净额
'
Me.净额.AutoSize = False
Me.净额.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
Me.净额.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.净额.DataType = GetType(Double)
Me.净额.DisabledForeColor = System.Drawing.Color.Red
Me.净额.Enabled = False
Me.净额.ForeColor = System.Drawing.SystemColors.WindowText
Me.净额.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.净额.Location = New System.Drawing.Point(574, 375)
Me.净额.Name = "净额"
Me.净额.Size = New System.Drawing.Size(141, 31)
Me.净额.TabIndex = 49
Me.净额.Tag = Nothing
Me.净额.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.净额.Value = 0
Me.净额.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.净额.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'累计折旧
'
Me.累计折旧.AutoSize = False
Me.累计折旧.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
Me.累计折旧.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.累计折旧.DataType = GetType(Double)
Me.累计折旧.DisabledForeColor = System.Drawing.Color.Red
Me.累计折旧.Enabled = False
Me.累计折旧.ForeColor = System.Drawing.SystemColors.WindowText
Me.累计折旧.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
Me.累计折旧.Location = New System.Drawing.Point(344, 225)
Me.累计折旧.Name = "累计折旧"
Me.累计折旧.Size = New System.Drawing.Size(141, 31)
Me.累计折旧.TabIndex = 21
Me.累计折旧.Tag = Nothing
Me.累计折旧.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.累计折旧.Value = 0
Me.累计折旧.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.累计折旧.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'已使用期间数
'
Me.已使用期间数.AutoSize = False
Me.已使用期间数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
Me.已使用期间数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.已使用期间数.DataType = GetType(Long)
Me.已使用期间数.DisabledForeColor = System.Drawing.Color.Red
Me.已使用期间数.Enabled = False
Me.已使用期间数.ForeColor = System.Drawing.SystemColors.WindowText
Me.已使用期间数.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
Me.已使用期间数.Location = New System.Drawing.Point(344, 255)
Me.已使用期间数.Name = "已使用期间数"
Me.已使用期间数.Size = New System.Drawing.Size(141, 31)
Me.已使用期间数.TabIndex = 27
Me.已使用期间数.Tag = Nothing
Me.已使用期间数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.已使用期间数.Value = CType(0, Long)
Me.已使用期间数.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
Me.已使用期间数.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
'
'C1Label1
'
Me.C1Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label1.ForeColor = System.Drawing.Color.Black
Me.C1Label1.Location = New System.Drawing.Point(24, 135)
Me.C1Label1.Name = "C1Label1"
Me.C1Label1.Size = New System.Drawing.Size(91, 31)
Me.C1Label1.TabIndex = 0
Me.C1Label1.Tag = Nothing
Me.C1Label1.Text = "资产类别："
Me.C1Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label1.TextDetached = True
Me.C1Label1.Value = ""
'
'C1Label2
'
Me.C1Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label2.ForeColor = System.Drawing.Color.Black
Me.C1Label2.Location = New System.Drawing.Point(254, 135)
Me.C1Label2.Name = "C1Label2"
Me.C1Label2.Size = New System.Drawing.Size(91, 31)
Me.C1Label2.TabIndex = 2
Me.C1Label2.Tag = Nothing
Me.C1Label2.Text = "资产编码："
Me.C1Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label2.TextDetached = True
Me.C1Label2.Value = ""
'
'C1Label3
'
Me.C1Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label3.ForeColor = System.Drawing.Color.Black
Me.C1Label3.Location = New System.Drawing.Point(484, 135)
Me.C1Label3.Name = "C1Label3"
Me.C1Label3.Size = New System.Drawing.Size(91, 31)
Me.C1Label3.TabIndex = 4
Me.C1Label3.Tag = Nothing
Me.C1Label3.Text = "资产名称："
Me.C1Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label3.TextDetached = True
Me.C1Label3.Value = ""
'
'LblDate
'
Me.LblDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.LblDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.LblDate.ForeColor = System.Drawing.Color.Black
Me.LblDate.Location = New System.Drawing.Point(24, 165)
Me.LblDate.Name = "LblDate"
Me.LblDate.Size = New System.Drawing.Size(91, 31)
Me.LblDate.TabIndex = 6
Me.LblDate.Tag = Nothing
Me.LblDate.Text = "变动日期："
Me.LblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.LblDate.TextDetached = True
Me.LblDate.Value = ""
'
'LblStyle
'
Me.LblStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.LblStyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.LblStyle.ForeColor = System.Drawing.Color.Black
Me.LblStyle.Location = New System.Drawing.Point(254, 165)
Me.LblStyle.Name = "LblStyle"
Me.LblStyle.Size = New System.Drawing.Size(91, 31)
Me.LblStyle.TabIndex = 8
Me.LblStyle.Tag = Nothing
Me.LblStyle.Text = "变动方式："
Me.LblStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.LblStyle.TextDetached = True
Me.LblStyle.Value = ""
'
'C1Label6
'
Me.C1Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label6.ForeColor = System.Drawing.Color.Black
Me.C1Label6.Location = New System.Drawing.Point(484, 165)
Me.C1Label6.Name = "C1Label6"
Me.C1Label6.Size = New System.Drawing.Size(91, 31)
Me.C1Label6.TabIndex = 10
Me.C1Label6.Tag = Nothing
Me.C1Label6.Text = "经济用途："
Me.C1Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label6.TextDetached = True
Me.C1Label6.Value = ""
'
'C1Label7
'
Me.C1Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label7.ForeColor = System.Drawing.Color.Black
Me.C1Label7.Location = New System.Drawing.Point(24, 195)
Me.C1Label7.Name = "C1Label7"
Me.C1Label7.Size = New System.Drawing.Size(91, 31)
Me.C1Label7.TabIndex = 12
Me.C1Label7.Tag = Nothing
Me.C1Label7.Text = "计量单位："
Me.C1Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label7.TextDetached = True
Me.C1Label7.Value = ""
'
'C1Label8
'
Me.C1Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label8.ForeColor = System.Drawing.Color.Black
Me.C1Label8.Location = New System.Drawing.Point(254, 195)
Me.C1Label8.Name = "C1Label8"
Me.C1Label8.Size = New System.Drawing.Size(91, 31)
Me.C1Label8.TabIndex = 14
Me.C1Label8.Tag = Nothing
Me.C1Label8.Text = "数　　量："
Me.C1Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label8.TextDetached = True
Me.C1Label8.Value = ""
'
'C1Label9
'
Me.C1Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label9.ForeColor = System.Drawing.Color.Black
Me.C1Label9.Location = New System.Drawing.Point(484, 195)
Me.C1Label9.Name = "C1Label9"
Me.C1Label9.Size = New System.Drawing.Size(91, 31)
Me.C1Label9.TabIndex = 16
Me.C1Label9.Tag = Nothing
Me.C1Label9.Text = "存放地点："
Me.C1Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label9.TextDetached = True
Me.C1Label9.Value = ""
'
'C1Label10
'
Me.C1Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label10.ForeColor = System.Drawing.Color.Black
Me.C1Label10.Location = New System.Drawing.Point(24, 225)
Me.C1Label10.Name = "C1Label10"
Me.C1Label10.Size = New System.Drawing.Size(91, 31)
Me.C1Label10.TabIndex = 18
Me.C1Label10.Tag = Nothing
Me.C1Label10.Text = "原　　值："
Me.C1Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label10.TextDetached = True
Me.C1Label10.Value = ""
'
'C1Label11
'
Me.C1Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label11.ForeColor = System.Drawing.Color.Black
Me.C1Label11.Location = New System.Drawing.Point(254, 225)
Me.C1Label11.Name = "C1Label11"
Me.C1Label11.Size = New System.Drawing.Size(91, 31)
Me.C1Label11.TabIndex = 20
Me.C1Label11.Tag = Nothing
Me.C1Label11.Text = "累计折旧："
Me.C1Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label11.TextDetached = True
Me.C1Label11.Value = ""
'
'C1Label12
'
Me.C1Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label12.ForeColor = System.Drawing.Color.Black
Me.C1Label12.Location = New System.Drawing.Point(484, 225)
Me.C1Label12.Name = "C1Label12"
Me.C1Label12.Size = New System.Drawing.Size(91, 31)
Me.C1Label12.TabIndex = 22
Me.C1Label12.Tag = Nothing
Me.C1Label12.Text = "预计净残值："
Me.C1Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label12.TextDetached = True
Me.C1Label12.Value = ""
'
'Lbl预计使用期数
'
Me.Lbl预计使用期数.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.Lbl预计使用期数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Lbl预计使用期数.ForeColor = System.Drawing.Color.Black
Me.Lbl预计使用期数.Location = New System.Drawing.Point(24, 255)
Me.Lbl预计使用期数.Name = "Lbl预计使用期数"
Me.Lbl预计使用期数.Size = New System.Drawing.Size(91, 31)
Me.Lbl预计使用期数.TabIndex = 24
Me.Lbl预计使用期数.Tag = Nothing
Me.Lbl预计使用期数.Text = "预计使用期数："
Me.Lbl预计使用期数.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Lbl预计使用期数.TextDetached = True
Me.Lbl预计使用期数.Value = ""
'
'Lbl已使用期数
'
Me.Lbl已使用期数.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.Lbl已使用期数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Lbl已使用期数.ForeColor = System.Drawing.Color.Black
Me.Lbl已使用期数.Location = New System.Drawing.Point(254, 255)
Me.Lbl已使用期数.Name = "Lbl已使用期数"
Me.Lbl已使用期数.Size = New System.Drawing.Size(91, 31)
Me.Lbl已使用期数.TabIndex = 26
Me.Lbl已使用期数.Tag = Nothing
Me.Lbl已使用期数.Text = "已使用期间数："
Me.Lbl已使用期数.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Lbl已使用期数.TextDetached = True
Me.Lbl已使用期数.Value = ""
'
'C1Label15
'
Me.C1Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label15.ForeColor = System.Drawing.Color.Black
Me.C1Label15.Location = New System.Drawing.Point(484, 255)
Me.C1Label15.Name = "C1Label15"
Me.C1Label15.Size = New System.Drawing.Size(91, 31)
Me.C1Label15.TabIndex = 28
Me.C1Label15.Tag = Nothing
Me.C1Label15.Text = "开始使用日期："
Me.C1Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label15.TextDetached = True
Me.C1Label15.Value = ""
'
'C1Label16
'
Me.C1Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label16.ForeColor = System.Drawing.Color.Black
Me.C1Label16.Location = New System.Drawing.Point(24, 285)
Me.C1Label16.Name = "C1Label16"
Me.C1Label16.Size = New System.Drawing.Size(91, 31)
Me.C1Label16.TabIndex = 30
Me.C1Label16.Tag = Nothing
Me.C1Label16.Text = "固定资产科目："
Me.C1Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label16.TextDetached = True
Me.C1Label16.Value = ""
'
'C1Label17
'
Me.C1Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label17.ForeColor = System.Drawing.Color.Black
Me.C1Label17.Location = New System.Drawing.Point(369, 285)
Me.C1Label17.Name = "C1Label17"
Me.C1Label17.Size = New System.Drawing.Size(91, 31)
Me.C1Label17.TabIndex = 32
Me.C1Label17.Tag = Nothing
Me.C1Label17.Text = "累计折旧科目："
Me.C1Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label17.TextDetached = True
Me.C1Label17.Value = ""
'
'C1Label18
'
Me.C1Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label18.ForeColor = System.Drawing.Color.Black
Me.C1Label18.Location = New System.Drawing.Point(24, 315)
Me.C1Label18.Name = "C1Label18"
Me.C1Label18.Size = New System.Drawing.Size(91, 31)
Me.C1Label18.TabIndex = 34
Me.C1Label18.Tag = Nothing
Me.C1Label18.Text = "折旧费用科目："
Me.C1Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label18.TextDetached = True
Me.C1Label18.Value = ""
'
'C1Label19
'
Me.C1Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label19.ForeColor = System.Drawing.Color.Black
Me.C1Label19.Location = New System.Drawing.Point(369, 315)
Me.C1Label19.Name = "C1Label19"
Me.C1Label19.Size = New System.Drawing.Size(91, 31)
Me.C1Label19.TabIndex = 36
Me.C1Label19.Tag = Nothing
Me.C1Label19.Text = "使用部门："
Me.C1Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label19.TextDetached = True
Me.C1Label19.Value = ""
'
'C1Label20
'
Me.C1Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label20.ForeColor = System.Drawing.Color.Black
Me.C1Label20.Location = New System.Drawing.Point(24, 345)
Me.C1Label20.Name = "C1Label20"
Me.C1Label20.Size = New System.Drawing.Size(91, 31)
Me.C1Label20.TabIndex = 38
Me.C1Label20.Tag = Nothing
Me.C1Label20.Text = "折旧方法："
Me.C1Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label20.TextDetached = True
Me.C1Label20.Value = ""
'
'C1Label21
'
Me.C1Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label21.ForeColor = System.Drawing.Color.Black
Me.C1Label21.Location = New System.Drawing.Point(254, 345)
Me.C1Label21.Name = "C1Label21"
Me.C1Label21.Size = New System.Drawing.Size(91, 31)
Me.C1Label21.TabIndex = 40
Me.C1Label21.Tag = Nothing
Me.C1Label21.Text = "工作量单位："
Me.C1Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label21.TextDetached = True
Me.C1Label21.Value = ""
'
'C1Label22
'
Me.C1Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label22.ForeColor = System.Drawing.Color.Black
Me.C1Label22.Location = New System.Drawing.Point(484, 345)
Me.C1Label22.Name = "C1Label22"
Me.C1Label22.Size = New System.Drawing.Size(91, 31)
Me.C1Label22.TabIndex = 42
Me.C1Label22.Tag = Nothing
Me.C1Label22.Text = "净　　值："
Me.C1Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label22.TextDetached = True
Me.C1Label22.Value = ""
'
'C1Label23
'
Me.C1Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label23.ForeColor = System.Drawing.Color.Black
Me.C1Label23.Location = New System.Drawing.Point(24, 375)
Me.C1Label23.Name = "C1Label23"
Me.C1Label23.Size = New System.Drawing.Size(91, 31)
Me.C1Label23.TabIndex = 44
Me.C1Label23.Tag = Nothing
Me.C1Label23.Text = "使用状态："
Me.C1Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label23.TextDetached = True
Me.C1Label23.Value = ""
'
'C1Label24
'
Me.C1Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label24.ForeColor = System.Drawing.Color.Black
Me.C1Label24.Location = New System.Drawing.Point(254, 375)
Me.C1Label24.Name = "C1Label24"
Me.C1Label24.Size = New System.Drawing.Size(91, 31)
Me.C1Label24.TabIndex = 46
Me.C1Label24.Tag = Nothing
Me.C1Label24.Text = "减值准备："
Me.C1Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label24.TextDetached = True
Me.C1Label24.Value = ""
'
'C1Label25
'
Me.C1Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
Me.C1Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.C1Label25.ForeColor = System.Drawing.Color.Black
Me.C1Label25.Location = New System.Drawing.Point(484, 375)
Me.C1Label25.Name = "C1Label25"
Me.C1Label25.Size = New System.Drawing.Size(91, 31)
Me.C1Label25.TabIndex = 48
Me.C1Label25.Tag = Nothing
Me.C1Label25.Text = "净　　额："
Me.C1Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.C1Label25.TextDetached = True
Me.C1Label25.Value = ""
'
'Frm固定资产_固定资产卡片
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(739, 457)
Me.Controls.Add(Me.C1Label25)
Me.Controls.Add(Me.C1Label24)
Me.Controls.Add(Me.C1Label23)
Me.Controls.Add(Me.C1Label22)
Me.Controls.Add(Me.C1Label21)
Me.Controls.Add(Me.C1Label20)
Me.Controls.Add(Me.C1Label19)
Me.Controls.Add(Me.C1Label18)
Me.Controls.Add(Me.C1Label17)
Me.Controls.Add(Me.C1Label16)
Me.Controls.Add(Me.C1Label15)
Me.Controls.Add(Me.Lbl已使用期数)
Me.Controls.Add(Me.Lbl预计使用期数)
Me.Controls.Add(Me.C1Label12)
Me.Controls.Add(Me.C1Label11)
Me.Controls.Add(Me.C1Label10)
Me.Controls.Add(Me.C1Label9)
Me.Controls.Add(Me.C1Label8)
Me.Controls.Add(Me.C1Label7)
Me.Controls.Add(Me.C1Label6)
Me.Controls.Add(Me.LblStyle)
Me.Controls.Add(Me.LblDate)
Me.Controls.Add(Me.C1Label3)
Me.Controls.Add(Me.C1Label2)
Me.Controls.Add(Me.C1Label1)
Me.Controls.Add(Me.折旧费用科目)
Me.Controls.Add(Me.净额)
Me.Controls.Add(Me.资产编码)
Me.Controls.Add(Me.制单人)
Me.Controls.Add(Me.审核人)
Me.Controls.Add(Me.Label11)
Me.Controls.Add(Me.Label9)
Me.Controls.Add(Me.Lblname)
Me.Controls.Add(Me.C1CommandDock1)
Me.Controls.Add(Me.预计使用期数)
Me.Controls.Add(Me.原值)
Me.Controls.Add(Me.资产类别)
Me.Controls.Add(Me.计量单位)
Me.Controls.Add(Me.变动方式)
Me.Controls.Add(Me.数量)
Me.Controls.Add(Me.资产名称)
Me.Controls.Add(Me.开始使用日期)
Me.Controls.Add(Me.预计净残值)
Me.Controls.Add(Me.存放地点)
Me.Controls.Add(Me.变动日期)
Me.Controls.Add(Me.经济用途)
Me.Controls.Add(Me.累计折旧科目)
Me.Controls.Add(Me.固定资产科目)
Me.Controls.Add(Me.使用部门)
Me.Controls.Add(Me.减值准备)
Me.Controls.Add(Me.净值)
Me.Controls.Add(Me.工作量单位)
Me.Controls.Add(Me.使用状态)
Me.Controls.Add(Me.折旧方法)
Me.Controls.Add(Me.累计折旧)
Me.Controls.Add(Me.已使用期间数)
Me.Controls.Add(Me.期初累计折旧)
Me.Controls.Add(Me.期初已使用期间数)
Me.Controls.Add(Me.C1MainMenu1)
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "Frm固定资产_固定资产卡片"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "     "
CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
Me.C1CommandDock1.ResumeLayout(False)
CType(Me.资产编码, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.资产名称, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.变动日期, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.资产类别, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.变动方式, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.经济用途, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.计量单位, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.数量, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.存放地点, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.原值, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.期初累计折旧, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.预计净残值, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.预计使用期数, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.期初已使用期间数, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.开始使用日期, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.固定资产科目, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.累计折旧科目, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.折旧方法, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.折旧费用科目, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.使用部门, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.使用状态, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.减值准备, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.净值, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.工作量单位, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.净额, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.累计折旧, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.已使用期间数, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label3, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.LblDate, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.LblStyle, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label6, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label7, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label8, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label9, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label10, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label11, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label12, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Lbl预计使用期数, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Lbl已使用期数, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label15, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label16, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label17, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label18, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label19, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label20, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label21, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label22, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label23, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label24, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.C1Label25, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub

End Class
