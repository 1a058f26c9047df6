Partial Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm固定资产账表))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.打印 = New C1.Win.C1Command.C1Command
        Me.预览 = New C1.Win.C1Command.C1Command
        Me.cmdfile = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink37 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink39 = New C1.Win.C1Command.C1CommandLink
        Me.页面设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.导出 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.取消 = New C1.Win.C1Command.C1Command
        Me.过滤 = New C1.Win.C1Command.C1Command
        Me.列属性 = New C1.Win.C1Command.C1Command
        Me.cmdedit = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.排序 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink
        Me.冻结列 = New C1.Win.C1Command.C1Command
        Me.操作 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink33 = New C1.Win.C1Command.C1CommandLink
        Me.审核 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink35 = New C1.Win.C1Command.C1CommandLink
        Me.过账 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink36 = New C1.Win.C1Command.C1CommandLink
        Me.作废 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink40 = New C1.Win.C1Command.C1CommandLink
        Me.删除 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink41 = New C1.Win.C1Command.C1CommandLink
        Me.全部审核 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink42 = New C1.Win.C1Command.C1CommandLink
        Me.全部过账 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.销章 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.反过账 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink
        Me.恢复 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink43 = New C1.Win.C1Command.C1CommandLink
        Me.全部销章 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink44 = New C1.Win.C1Command.C1CommandLink
        Me.全部反过账 = New C1.Win.C1Command.C1Command
        Me.C1Command1 = New C1.Win.C1Command.C1CommandMdiList
        Me.最前 = New C1.Win.C1Command.C1Command
        Me.上一 = New C1.Win.C1Command.C1Command
        Me.下一 = New C1.Win.C1Command.C1Command
        Me.刷新 = New C1.Win.C1Command.C1Command
        Me.最后 = New C1.Win.C1Command.C1Command
        Me.凭证 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.打印设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink
        Me.凭证页面设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink
        Me.凭证打印 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
        Me.凭证打印预览 = New C1.Win.C1Command.C1Command
        Me.新增 = New C1.Win.C1Command.C1Command
        Me.复制 = New C1.Win.C1Command.C1Command
        Me.粘贴 = New C1.Win.C1Command.C1Command
        Me.卡片 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.卡片页面设置 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.卡片打印 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.卡片预览 = New C1.Win.C1Command.C1Command
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink21 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink20 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink30 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.打印)
        Me.C1CommandHolder1.Commands.Add(Me.预览)
        Me.C1CommandHolder1.Commands.Add(Me.cmdfile)
        Me.C1CommandHolder1.Commands.Add(Me.页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.导出)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.过滤)
        Me.C1CommandHolder1.Commands.Add(Me.列属性)
        Me.C1CommandHolder1.Commands.Add(Me.cmdedit)
        Me.C1CommandHolder1.Commands.Add(Me.冻结列)
        Me.C1CommandHolder1.Commands.Add(Me.操作)
        Me.C1CommandHolder1.Commands.Add(Me.审核)
        Me.C1CommandHolder1.Commands.Add(Me.过账)
        Me.C1CommandHolder1.Commands.Add(Me.作废)
        Me.C1CommandHolder1.Commands.Add(Me.删除)
        Me.C1CommandHolder1.Commands.Add(Me.全部审核)
        Me.C1CommandHolder1.Commands.Add(Me.全部过账)
        Me.C1CommandHolder1.Commands.Add(Me.销章)
        Me.C1CommandHolder1.Commands.Add(Me.反过账)
        Me.C1CommandHolder1.Commands.Add(Me.恢复)
        Me.C1CommandHolder1.Commands.Add(Me.全部销章)
        Me.C1CommandHolder1.Commands.Add(Me.全部反过账)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.最前)
        Me.C1CommandHolder1.Commands.Add(Me.上一)
        Me.C1CommandHolder1.Commands.Add(Me.下一)
        Me.C1CommandHolder1.Commands.Add(Me.排序)
        Me.C1CommandHolder1.Commands.Add(Me.刷新)
        Me.C1CommandHolder1.Commands.Add(Me.最后)
        Me.C1CommandHolder1.Commands.Add(Me.凭证)
        Me.C1CommandHolder1.Commands.Add(Me.打印设置)
        Me.C1CommandHolder1.Commands.Add(Me.凭证页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.凭证打印)
        Me.C1CommandHolder1.Commands.Add(Me.凭证打印预览)
        Me.C1CommandHolder1.Commands.Add(Me.新增)
        Me.C1CommandHolder1.Commands.Add(Me.复制)
        Me.C1CommandHolder1.Commands.Add(Me.粘贴)
        Me.C1CommandHolder1.Commands.Add(Me.卡片)
        Me.C1CommandHolder1.Commands.Add(Me.卡片页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.卡片打印)
        Me.C1CommandHolder1.Commands.Add(Me.卡片预览)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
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
        'cmdfile
        '
        Me.cmdfile.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink37, Me.C1CommandLink6, Me.C1CommandLink39, Me.C1CommandLink11, Me.C1CommandLink14})
        Me.cmdfile.HideNonRecentLinks = False
        Me.cmdfile.Name = "cmdfile"
        Me.cmdfile.Text = "文件(&F)"
        Me.cmdfile.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink37
        '
        Me.C1CommandLink37.Command = Me.打印
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.预览
        Me.C1CommandLink6.SortOrder = 1
        '
        'C1CommandLink39
        '
        Me.C1CommandLink39.Command = Me.页面设置
        Me.C1CommandLink39.Delimiter = True
        Me.C1CommandLink39.SortOrder = 2
        '
        '页面设置
        '
        Me.页面设置.Name = "页面设置"
        Me.页面设置.Text = "页面设置"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.导出
        Me.C1CommandLink11.Delimiter = True
        Me.C1CommandLink11.SortOrder = 3
        '
        '导出
        '
        Me.导出.ImageIndex = 33
        Me.导出.Name = "导出"
        Me.导出.Text = "导出"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.关闭
        Me.C1CommandLink14.Delimiter = True
        Me.C1CommandLink14.SortOrder = 4
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        '保存
        '
        Me.保存.ImageIndex = 17
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        '取消
        '
        Me.取消.ImageIndex = 43
        Me.取消.Name = "取消"
        Me.取消.Text = "取消"
        '
        '过滤
        '
        Me.过滤.ImageIndex = 16
        Me.过滤.Name = "过滤"
        Me.过滤.Text = "过滤"
        '
        '列属性
        '
        Me.列属性.ImageIndex = 14
        Me.列属性.Name = "列属性"
        Me.列属性.Text = "列属性"
        '
        'cmdedit
        '
        Me.cmdedit.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink18, Me.C1CommandLink38})
        Me.cmdedit.HideNonRecentLinks = False
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Text = "编辑(&E)"
        Me.cmdedit.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.排序
        '
        '排序
        '
        Me.排序.ImageIndex = 17
        Me.排序.Name = "排序"
        Me.排序.Text = "排序"
        Me.排序.Visible = False
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.过滤
        Me.C1CommandLink5.SortOrder = 1
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.列属性
        Me.C1CommandLink18.SortOrder = 2
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.冻结列
        Me.C1CommandLink38.Delimiter = True
        Me.C1CommandLink38.SortOrder = 3
        '
        '冻结列
        '
        Me.冻结列.Name = "冻结列"
        Me.冻结列.Text = "冻结列"
        '
        '操作
        '
        Me.操作.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink33, Me.C1CommandLink35, Me.C1CommandLink36, Me.C1CommandLink40, Me.C1CommandLink41, Me.C1CommandLink42, Me.C1CommandLink25, Me.C1CommandLink15, Me.C1CommandLink26, Me.C1CommandLink43, Me.C1CommandLink44})
        Me.操作.HideNonRecentLinks = False
        Me.操作.Name = "操作"
        Me.操作.Text = "操作(&O)"
        Me.操作.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink33
        '
        Me.C1CommandLink33.Command = Me.审核
        '
        '审核
        '
        Me.审核.Name = "审核"
        Me.审核.Text = "审核"
        Me.审核.Visible = False
        '
        'C1CommandLink35
        '
        Me.C1CommandLink35.Command = Me.过账
        Me.C1CommandLink35.SortOrder = 1
        '
        '过账
        '
        Me.过账.Name = "过账"
        Me.过账.Text = "过账"
        Me.过账.Visible = False
        '
        'C1CommandLink36
        '
        Me.C1CommandLink36.Command = Me.作废
        Me.C1CommandLink36.SortOrder = 2
        '
        '作废
        '
        Me.作废.Name = "作废"
        Me.作废.Text = "作废"
        Me.作废.Visible = False
        '
        'C1CommandLink40
        '
        Me.C1CommandLink40.Command = Me.删除
        Me.C1CommandLink40.SortOrder = 3
        '
        '删除
        '
        Me.删除.Name = "删除"
        Me.删除.Text = "删除"
        Me.删除.Visible = False
        '
        'C1CommandLink41
        '
        Me.C1CommandLink41.Command = Me.全部审核
        Me.C1CommandLink41.Delimiter = True
        Me.C1CommandLink41.SortOrder = 4
        '
        '全部审核
        '
        Me.全部审核.Name = "全部审核"
        Me.全部审核.Text = "全部审核"
        '
        'C1CommandLink42
        '
        Me.C1CommandLink42.Command = Me.全部过账
        Me.C1CommandLink42.SortOrder = 5
        '
        '全部过账
        '
        Me.全部过账.Name = "全部过账"
        Me.全部过账.Text = "全部过账"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.销章
        Me.C1CommandLink25.Delimiter = True
        Me.C1CommandLink25.SortOrder = 6
        Me.C1CommandLink25.Text = "销章"
        '
        '销章
        '
        Me.销章.Name = "销章"
        Me.销章.Text = "销章"
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.反过账
        Me.C1CommandLink15.SortOrder = 7
        '
        '反过账
        '
        Me.反过账.Name = "反过账"
        Me.反过账.Text = "反过账"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.恢复
        Me.C1CommandLink26.SortOrder = 8
        Me.C1CommandLink26.Text = "恢复"
        '
        '恢复
        '
        Me.恢复.Name = "恢复"
        Me.恢复.Text = "恢复"
        '
        'C1CommandLink43
        '
        Me.C1CommandLink43.Command = Me.全部销章
        Me.C1CommandLink43.Delimiter = True
        Me.C1CommandLink43.SortOrder = 9
        '
        '全部销章
        '
        Me.全部销章.Name = "全部销章"
        Me.全部销章.Text = "全部销章"
        '
        'C1CommandLink44
        '
        Me.C1CommandLink44.Command = Me.全部反过账
        Me.C1CommandLink44.SortOrder = 10
        '
        '全部反过账
        '
        Me.全部反过账.Name = "全部反过账"
        Me.全部反过账.Text = "全部反过账"
        '
        'C1Command1
        '
        Me.C1Command1.DropDown = True
        Me.C1Command1.Name = "C1Command1"
        '
        '最前
        '
        Me.最前.Enabled = False
        Me.最前.ImageIndex = 7
        Me.最前.Name = "最前"
        Me.最前.Text = "最前"
        Me.最前.Visible = False
        '
        '上一
        '
        Me.上一.Enabled = False
        Me.上一.ImageIndex = 10
        Me.上一.Name = "上一"
        Me.上一.Text = "上一"
        Me.上一.Visible = False
        '
        '下一
        '
        Me.下一.ImageIndex = 12
        Me.下一.Name = "下一"
        Me.下一.Text = "下一"
        Me.下一.Visible = False
        '
        '刷新
        '
        Me.刷新.ImageIndex = 18
        Me.刷新.Name = "刷新"
        Me.刷新.Text = "刷新"
        '
        '最后
        '
        Me.最后.ImageIndex = 13
        Me.最后.Name = "最后"
        Me.最后.Text = "最后"
        Me.最后.Visible = False
        '
        '凭证
        '
        Me.凭证.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink23, Me.C1CommandLink27, Me.C1CommandLink28, Me.C1CommandLink29})
        Me.凭证.HideNonRecentLinks = False
        Me.凭证.Name = "凭证"
        Me.凭证.ShowToolTips = True
        Me.凭证.Text = "凭证"
        Me.凭证.Visible = False
        Me.凭证.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.打印设置
        '
        '打印设置
        '
        Me.打印设置.Name = "打印设置"
        Me.打印设置.Text = "打印设置"
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.Command = Me.凭证页面设置
        Me.C1CommandLink27.SortOrder = 1
        '
        '凭证页面设置
        '
        Me.凭证页面设置.Name = "凭证页面设置"
        Me.凭证页面设置.Text = "页面设置"
        '
        'C1CommandLink28
        '
        Me.C1CommandLink28.Command = Me.凭证打印
        Me.C1CommandLink28.SortOrder = 2
        '
        '凭证打印
        '
        Me.凭证打印.Name = "凭证打印"
        Me.凭证打印.Text = "打印"
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.Command = Me.凭证打印预览
        Me.C1CommandLink29.SortOrder = 3
        '
        '凭证打印预览
        '
        Me.凭证打印预览.Name = "凭证打印预览"
        Me.凭证打印预览.Text = "打印预览"
        '
        '新增
        '
        Me.新增.Name = "新增"
        Me.新增.Text = "新增"
        Me.新增.Visible = False
        '
        '复制
        '
        Me.复制.Name = "复制"
        Me.复制.Text = "复制"
        Me.复制.Visible = False
        '
        '粘贴
        '
        Me.粘贴.Name = "粘贴"
        Me.粘贴.Text = "粘贴"
        '
        '卡片
        '
        Me.卡片.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink8, Me.C1CommandLink10, Me.C1CommandLink17})
        Me.卡片.HideNonRecentLinks = False
        Me.卡片.ImageIndex = 26
        Me.卡片.Name = "卡片"
        Me.卡片.ShowToolTips = True
        Me.卡片.Text = "卡片"
        Me.卡片.Visible = False
        Me.卡片.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.卡片页面设置
        '
        '卡片页面设置
        '
        Me.卡片页面设置.Name = "卡片页面设置"
        Me.卡片页面设置.Text = "页面设置"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.卡片打印
        Me.C1CommandLink10.SortOrder = 1
        '
        '卡片打印
        '
        Me.卡片打印.Name = "卡片打印"
        Me.卡片打印.Text = "打印"
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.卡片预览
        Me.C1CommandLink17.SortOrder = 2
        '
        '卡片预览
        '
        Me.卡片预览.Name = "卡片预览"
        Me.卡片预览.Text = "预览"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "页面设置.png")
        Me.ImageList1.Images.SetKeyName(1, "打印.png")
        Me.ImageList1.Images.SetKeyName(2, "预览.png")
        Me.ImageList1.Images.SetKeyName(3, "导入.png")
        Me.ImageList1.Images.SetKeyName(4, "导出.png")
        Me.ImageList1.Images.SetKeyName(5, "保存.png")
        Me.ImageList1.Images.SetKeyName(6, "查找.png")
        Me.ImageList1.Images.SetKeyName(7, "第一.png")
        Me.ImageList1.Images.SetKeyName(8, "取消.png")
        Me.ImageList1.Images.SetKeyName(9, "删除1.png")
        Me.ImageList1.Images.SetKeyName(10, "上一.png")
        Me.ImageList1.Images.SetKeyName(11, "升序.png")
        Me.ImageList1.Images.SetKeyName(12, "下一.png")
        Me.ImageList1.Images.SetKeyName(13, "最后.png")
        Me.ImageList1.Images.SetKeyName(14, "列属性.png")
        Me.ImageList1.Images.SetKeyName(15, "项目.png")
        Me.ImageList1.Images.SetKeyName(16, "过滤.png")
        Me.ImageList1.Images.SetKeyName(17, "排序.png")
        Me.ImageList1.Images.SetKeyName(18, "设置.png")
        Me.ImageList1.Images.SetKeyName(19, "(16,00).png")
        Me.ImageList1.Images.SetKeyName(20, "(17,00).png")
        Me.ImageList1.Images.SetKeyName(21, "(22,29).png")
        Me.ImageList1.Images.SetKeyName(22, "(04,27).png")
        Me.ImageList1.Images.SetKeyName(23, "(02,00).png")
        Me.ImageList1.Images.SetKeyName(24, "(49,42).png")
        Me.ImageList1.Images.SetKeyName(25, "(02,10).png")
        Me.ImageList1.Images.SetKeyName(26, "(46,01).png")
        Me.ImageList1.Images.SetKeyName(27, "(29,30).png")
        Me.ImageList1.Images.SetKeyName(28, "(42,00).png")
        Me.ImageList1.Images.SetKeyName(29, "(14,37).png")
        Me.ImageList1.Images.SetKeyName(30, "(05,37).png")
        Me.ImageList1.Images.SetKeyName(31, "修改.png")
        Me.ImageList1.Images.SetKeyName(32, "(36,03).png")
        Me.ImageList1.Images.SetKeyName(33, "(35,03).png")
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(907, 45)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextUnderIcon
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 48
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink22, Me.C1CommandLink7, Me.C1CommandLink2, Me.C1CommandLink12, Me.C1CommandLink9, Me.C1CommandLink13, Me.C1CommandLink16, Me.C1CommandLink21, Me.C1CommandLink20, Me.C1CommandLink30, Me.C1CommandLink19})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(538, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.打印
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.预览
        Me.C1CommandLink7.SortOrder = 1
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.卡片
        Me.C1CommandLink2.Delimiter = True
        Me.C1CommandLink2.SortOrder = 2
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.最前
        Me.C1CommandLink12.Delimiter = True
        Me.C1CommandLink12.SortOrder = 3
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.上一
        Me.C1CommandLink9.SortOrder = 4
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.下一
        Me.C1CommandLink13.SortOrder = 5
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.最后
        Me.C1CommandLink16.SortOrder = 6
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.导出
        Me.C1CommandLink21.Delimiter = True
        Me.C1CommandLink21.SortOrder = 7
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.排序
        Me.C1CommandLink20.Delimiter = True
        Me.C1CommandLink20.SortOrder = 8
        '
        'C1CommandLink30
        '
        Me.C1CommandLink30.Command = Me.过滤
        Me.C1CommandLink30.SortOrder = 9
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.列属性
        Me.C1CommandLink19.SortOrder = 10
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(907, 25)
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.cmdfile
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdedit
        Me.C1CommandLink3.SortOrder = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.C1FlexGrid1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(907, 582)
        Me.Panel2.TabIndex = 4
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.AutoResize = False
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 13
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(907, 582)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 7
        '
        'Frm固定资产账表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(907, 652)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm固定资产账表"
        Me.Text = "Frm固定资产账表"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
