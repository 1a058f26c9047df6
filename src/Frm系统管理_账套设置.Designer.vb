<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm系统管理_账套设置
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm系统管理_账套设置))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.备份路径 = New C1.Win.C1Input.C1DropDownControl()
        Me.退出提醒备份 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.备份计划间隔 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.结账前备份 = New System.Windows.Forms.CheckBox()
        Me.单位名称 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.打印前保存凭证 = New System.Windows.Forms.CheckBox()
        Me.不允许手工修改凭证号 = New System.Windows.Forms.CheckBox()
        Me.不允许跨年度反结账 = New System.Windows.Forms.CheckBox()
        Me.出纳管理当前期间 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.单价小数位 = New System.Windows.Forms.NumericUpDown()
        Me.数量小数位 = New System.Windows.Forms.NumericUpDown()
        Me.固定资产减值准备科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.工资管理当前期间 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.固定资产当前期间 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.利润分配科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.本年利润科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.财务处理当前期间 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.凭证过账前必须审核 = New System.Windows.Forms.CheckBox()
        Me.启用期间 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.保存后立即新增 = New System.Windows.Forms.CheckBox()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.地址 = New System.Windows.Forms.TextBox()
        Me.电话 = New System.Windows.Forms.TextBox()
        Me.银行账号 = New System.Windows.Forms.TextBox()
        Me.开户银行 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.科目结构 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.会计制度 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1DockingTabPage5 = New C1.Win.C1Command.C1DockingTabPage()
        Me.允许从总账引入日记账 = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage6 = New C1.Win.C1Command.C1DockingTabPage()
        Me.GroupBox2.SuspendLayout()
        CType(Me.备份路径, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.备份计划间隔, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.单价小数位, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.数量小数位, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.固定资产减值准备科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.利润分配科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.本年利润科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.C1DockingTabPage4.SuspendLayout()
        Me.C1DockingTabPage5.SuspendLayout()
        Me.C1DockingTabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.备份路径)
        Me.GroupBox2.Controls.Add(Me.退出提醒备份)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.备份计划间隔)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(26, 91)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(364, 83)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "备份参数"
        '
        '备份路径
        '
        Me.备份路径.Location = New System.Drawing.Point(120, 50)
        Me.备份路径.Name = "备份路径"
        Me.备份路径.Size = New System.Drawing.Size(212, 21)
        Me.备份路径.TabIndex = 9
        Me.备份路径.Tag = Nothing
        Me.备份路径.Text = "备份路径"
        Me.备份路径.TextDetached = True
        Me.备份路径.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.备份路径.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '退出提醒备份
        '
        Me.退出提醒备份.AutoSize = True
        Me.退出提醒备份.Location = New System.Drawing.Point(236, 29)
        Me.退出提醒备份.Name = "退出提醒备份"
        Me.退出提醒备份.Size = New System.Drawing.Size(96, 16)
        Me.退出提醒备份.TabIndex = 8
        Me.退出提醒备份.Text = "退出提醒备份"
        Me.退出提醒备份.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(213, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "天"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(118, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "每隔"
        '
        '备份计划间隔
        '
        Me.备份计划间隔.Location = New System.Drawing.Point(153, 27)
        Me.备份计划间隔.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.备份计划间隔.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.备份计划间隔.Name = "备份计划间隔"
        Me.备份计划间隔.Size = New System.Drawing.Size(54, 21)
        Me.备份计划间隔.TabIndex = 4
        Me.备份计划间隔.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "备 份 路 径 ："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "备份计划间隔："
        '
        '结账前备份
        '
        Me.结账前备份.AutoSize = True
        Me.结账前备份.Location = New System.Drawing.Point(258, 96)
        Me.结账前备份.Name = "结账前备份"
        Me.结账前备份.Size = New System.Drawing.Size(84, 16)
        Me.结账前备份.TabIndex = 9
        Me.结账前备份.Text = "结账前备份"
        Me.结账前备份.UseVisualStyleBackColor = True
        '
        '单位名称
        '
        Me.单位名称.Location = New System.Drawing.Point(110, 16)
        Me.单位名称.Name = "单位名称"
        Me.单位名称.Size = New System.Drawing.Size(280, 21)
        Me.单位名称.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "单位名称："
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(334, 303)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 49
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(250, 303)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 48
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '打印前保存凭证
        '
        Me.打印前保存凭证.AutoSize = True
        Me.打印前保存凭证.Location = New System.Drawing.Point(258, 176)
        Me.打印前保存凭证.Name = "打印前保存凭证"
        Me.打印前保存凭证.Size = New System.Drawing.Size(108, 16)
        Me.打印前保存凭证.TabIndex = 37
        Me.打印前保存凭证.Text = "打印前保存凭证"
        Me.打印前保存凭证.UseVisualStyleBackColor = True
        '
        '不允许手工修改凭证号
        '
        Me.不允许手工修改凭证号.AutoSize = True
        Me.不允许手工修改凭证号.Location = New System.Drawing.Point(258, 156)
        Me.不允许手工修改凭证号.Name = "不允许手工修改凭证号"
        Me.不允许手工修改凭证号.Size = New System.Drawing.Size(144, 16)
        Me.不允许手工修改凭证号.TabIndex = 36
        Me.不允许手工修改凭证号.Text = "不允许手工修改凭证号"
        Me.不允许手工修改凭证号.UseVisualStyleBackColor = True
        '
        '不允许跨年度反结账
        '
        Me.不允许跨年度反结账.AutoSize = True
        Me.不允许跨年度反结账.Location = New System.Drawing.Point(258, 136)
        Me.不允许跨年度反结账.Name = "不允许跨年度反结账"
        Me.不允许跨年度反结账.Size = New System.Drawing.Size(132, 16)
        Me.不允许跨年度反结账.TabIndex = 35
        Me.不允许跨年度反结账.Text = "不允许跨年度反结账"
        Me.不允许跨年度反结账.UseVisualStyleBackColor = True
        '
        '出纳管理当前期间
        '
        Me.出纳管理当前期间.ForeColor = System.Drawing.Color.Red
        Me.出纳管理当前期间.Location = New System.Drawing.Point(194, 52)
        Me.出纳管理当前期间.Name = "出纳管理当前期间"
        Me.出纳管理当前期间.Size = New System.Drawing.Size(95, 12)
        Me.出纳管理当前期间.TabIndex = 34
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(70, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(118, 12)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "出纳管理当前期间："
        '
        '单价小数位
        '
        Me.单价小数位.Location = New System.Drawing.Point(129, 145)
        Me.单价小数位.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.单价小数位.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.单价小数位.Name = "单价小数位"
        Me.单价小数位.Size = New System.Drawing.Size(41, 21)
        Me.单价小数位.TabIndex = 32
        Me.单价小数位.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        '数量小数位
        '
        Me.数量小数位.Location = New System.Drawing.Point(129, 123)
        Me.数量小数位.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.数量小数位.Name = "数量小数位"
        Me.数量小数位.Size = New System.Drawing.Size(41, 21)
        Me.数量小数位.TabIndex = 31
        '
        '固定资产减值准备科目
        '
        Me.固定资产减值准备科目.Location = New System.Drawing.Point(167, 149)
        Me.固定资产减值准备科目.Name = "固定资产减值准备科目"
        Me.固定资产减值准备科目.Size = New System.Drawing.Size(130, 21)
        Me.固定资产减值准备科目.TabIndex = 30
        Me.固定资产减值准备科目.Tag = Nothing
        Me.固定资产减值准备科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.固定资产减值准备科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(96, 153)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "减值准备："
        '
        '工资管理当前期间
        '
        Me.工资管理当前期间.ForeColor = System.Drawing.Color.Red
        Me.工资管理当前期间.Location = New System.Drawing.Point(229, 133)
        Me.工资管理当前期间.Name = "工资管理当前期间"
        Me.工资管理当前期间.Size = New System.Drawing.Size(95, 12)
        Me.工资管理当前期间.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(105, 133)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 12)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "工资管理当前期间："
        '
        '固定资产当前期间
        '
        Me.固定资产当前期间.ForeColor = System.Drawing.Color.Red
        Me.固定资产当前期间.Location = New System.Drawing.Point(237, 95)
        Me.固定资产当前期间.Name = "固定资产当前期间"
        Me.固定资产当前期间.Size = New System.Drawing.Size(95, 12)
        Me.固定资产当前期间.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(96, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 12)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "固定资产当前期间："
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(39, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 12)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "单价小数位："
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(39, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 12)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "数量小数位："
        '
        '利润分配科目
        '
        Me.利润分配科目.Location = New System.Drawing.Point(110, 96)
        Me.利润分配科目.Name = "利润分配科目"
        Me.利润分配科目.Size = New System.Drawing.Size(130, 21)
        Me.利润分配科目.TabIndex = 21
        Me.利润分配科目.Tag = Nothing
        Me.利润分配科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.利润分配科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '本年利润科目
        '
        Me.本年利润科目.Location = New System.Drawing.Point(110, 76)
        Me.本年利润科目.Name = "本年利润科目"
        Me.本年利润科目.Size = New System.Drawing.Size(130, 21)
        Me.本年利润科目.TabIndex = 20
        Me.本年利润科目.Tag = Nothing
        Me.本年利润科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.本年利润科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(39, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "利润分配："
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(39, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "本年利润："
        '
        '财务处理当前期间
        '
        Me.财务处理当前期间.ForeColor = System.Drawing.Color.Red
        Me.财务处理当前期间.Location = New System.Drawing.Point(163, 47)
        Me.财务处理当前期间.Name = "财务处理当前期间"
        Me.财务处理当前期间.Size = New System.Drawing.Size(95, 12)
        Me.财务处理当前期间.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(39, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "财务处理当前期间："
        '
        '凭证过账前必须审核
        '
        Me.凭证过账前必须审核.AutoSize = True
        Me.凭证过账前必须审核.Location = New System.Drawing.Point(258, 116)
        Me.凭证过账前必须审核.Name = "凭证过账前必须审核"
        Me.凭证过账前必须审核.Size = New System.Drawing.Size(132, 16)
        Me.凭证过账前必须审核.TabIndex = 24
        Me.凭证过账前必须审核.Text = "凭证过账前必须审核"
        Me.凭证过账前必须审核.UseVisualStyleBackColor = True
        '
        '启用期间
        '
        Me.启用期间.ForeColor = System.Drawing.Color.Red
        Me.启用期间.Location = New System.Drawing.Point(100, 60)
        Me.启用期间.Name = "启用期间"
        Me.启用期间.Size = New System.Drawing.Size(95, 12)
        Me.启用期间.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(19, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "启用期间："
        '
        '保存后立即新增
        '
        Me.保存后立即新增.AutoSize = True
        Me.保存后立即新增.Location = New System.Drawing.Point(258, 76)
        Me.保存后立即新增.Name = "保存后立即新增"
        Me.保存后立即新增.Size = New System.Drawing.Size(108, 16)
        Me.保存后立即新增.TabIndex = 51
        Me.保存后立即新增.Text = "保存后立即新增"
        Me.保存后立即新增.UseVisualStyleBackColor = True
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage4)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage5)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage6)
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(431, 290)
        Me.C1DockingTab1.TabIndex = 52
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox4)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox1)
        Me.C1DockingTabPage1.Controls.Add(Me.单位名称)
        Me.C1DockingTabPage1.Controls.Add(Me.Label1)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(429, 264)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "账套参数"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.地址)
        Me.GroupBox4.Controls.Add(Me.电话)
        Me.GroupBox4.Controls.Add(Me.银行账号)
        Me.GroupBox4.Controls.Add(Me.开户银行)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Location = New System.Drawing.Point(41, 130)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(349, 120)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "企业信息"
        '
        '地址
        '
        Me.地址.Location = New System.Drawing.Point(90, 68)
        Me.地址.Name = "地址"
        Me.地址.Size = New System.Drawing.Size(236, 21)
        Me.地址.TabIndex = 29
        '
        '电话
        '
        Me.电话.Location = New System.Drawing.Point(90, 93)
        Me.电话.Name = "电话"
        Me.电话.Size = New System.Drawing.Size(236, 21)
        Me.电话.TabIndex = 28
        '
        '银行账号
        '
        Me.银行账号.Location = New System.Drawing.Point(90, 43)
        Me.银行账号.Name = "银行账号"
        Me.银行账号.Size = New System.Drawing.Size(236, 21)
        Me.银行账号.TabIndex = 27
        '
        '开户银行
        '
        Me.开户银行.Location = New System.Drawing.Point(90, 18)
        Me.开户银行.Name = "开户银行"
        Me.开户银行.Size = New System.Drawing.Size(236, 21)
        Me.开户银行.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(19, 97)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "电　　话："
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(19, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "银行账号："
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(19, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "开户银行："
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(19, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "地　　址："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.科目结构)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.会计制度)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.启用期间)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(41, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 81)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "建账设置"
        '
        '科目结构
        '
        Me.科目结构.ForeColor = System.Drawing.Color.Red
        Me.科目结构.Location = New System.Drawing.Point(100, 40)
        Me.科目结构.Name = "科目结构"
        Me.科目结构.Size = New System.Drawing.Size(243, 12)
        Me.科目结构.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(19, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "科目结构："
        '
        '会计制度
        '
        Me.会计制度.ForeColor = System.Drawing.Color.Red
        Me.会计制度.Location = New System.Drawing.Point(100, 21)
        Me.会计制度.Name = "会计制度"
        Me.会计制度.Size = New System.Drawing.Size(243, 11)
        Me.会计制度.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(19, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "会计制度："
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.保存后立即新增)
        Me.C1DockingTabPage2.Controls.Add(Me.财务处理当前期间)
        Me.C1DockingTabPage2.Controls.Add(Me.单价小数位)
        Me.C1DockingTabPage2.Controls.Add(Me.打印前保存凭证)
        Me.C1DockingTabPage2.Controls.Add(Me.数量小数位)
        Me.C1DockingTabPage2.Controls.Add(Me.Label10)
        Me.C1DockingTabPage2.Controls.Add(Me.不允许手工修改凭证号)
        Me.C1DockingTabPage2.Controls.Add(Me.不允许跨年度反结账)
        Me.C1DockingTabPage2.Controls.Add(Me.本年利润科目)
        Me.C1DockingTabPage2.Controls.Add(Me.Label16)
        Me.C1DockingTabPage2.Controls.Add(Me.Label17)
        Me.C1DockingTabPage2.Controls.Add(Me.Label19)
        Me.C1DockingTabPage2.Controls.Add(Me.利润分配科目)
        Me.C1DockingTabPage2.Controls.Add(Me.Label18)
        Me.C1DockingTabPage2.Controls.Add(Me.凭证过账前必须审核)
        Me.C1DockingTabPage2.Controls.Add(Me.结账前备份)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(429, 264)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "财务处理"
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.固定资产减值准备科目)
        Me.C1DockingTabPage3.Controls.Add(Me.Label14)
        Me.C1DockingTabPage3.Controls.Add(Me.固定资产当前期间)
        Me.C1DockingTabPage3.Controls.Add(Me.Label3)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(429, 264)
        Me.C1DockingTabPage3.TabIndex = 2
        Me.C1DockingTabPage3.Text = "固定资产"
        '
        'C1DockingTabPage4
        '
        Me.C1DockingTabPage4.Controls.Add(Me.工资管理当前期间)
        Me.C1DockingTabPage4.Controls.Add(Me.Label13)
        Me.C1DockingTabPage4.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.Size = New System.Drawing.Size(429, 264)
        Me.C1DockingTabPage4.TabIndex = 3
        Me.C1DockingTabPage4.Text = "工资管理"
        '
        'C1DockingTabPage5
        '
        Me.C1DockingTabPage5.Controls.Add(Me.允许从总账引入日记账)
        Me.C1DockingTabPage5.Controls.Add(Me.出纳管理当前期间)
        Me.C1DockingTabPage5.Controls.Add(Me.Label20)
        Me.C1DockingTabPage5.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage5.Name = "C1DockingTabPage5"
        Me.C1DockingTabPage5.Size = New System.Drawing.Size(429, 264)
        Me.C1DockingTabPage5.TabIndex = 4
        Me.C1DockingTabPage5.Text = "出纳管理"
        '
        '允许从总账引入日记账
        '
        Me.允许从总账引入日记账.AutoSize = True
        Me.允许从总账引入日记账.Location = New System.Drawing.Point(72, 112)
        Me.允许从总账引入日记账.Name = "允许从总账引入日记账"
        Me.允许从总账引入日记账.Size = New System.Drawing.Size(144, 16)
        Me.允许从总账引入日记账.TabIndex = 36
        Me.允许从总账引入日记账.Text = "允许从总账引入日记账"
        Me.允许从总账引入日记账.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage6
        '
        Me.C1DockingTabPage6.Controls.Add(Me.GroupBox2)
        Me.C1DockingTabPage6.Location = New System.Drawing.Point(1, 25)
        Me.C1DockingTabPage6.Name = "C1DockingTabPage6"
        Me.C1DockingTabPage6.Size = New System.Drawing.Size(429, 264)
        Me.C1DockingTabPage6.TabIndex = 5
        Me.C1DockingTabPage6.Text = "系统参数"
        '
        'Frm系统管理_账套设置
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(432, 338)
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm系统管理_账套设置"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账套设置"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.备份路径, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.备份计划间隔, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.单价小数位, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.数量小数位, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.固定资产减值准备科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.利润分配科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.本年利润科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.C1DockingTabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPage2.PerformLayout()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.C1DockingTabPage5.ResumeLayout(False)
        Me.C1DockingTabPage5.PerformLayout()
        Me.C1DockingTabPage6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox: Friend WithEvents Label7 As System.Windows.Forms.Label: Friend WithEvents Label6 As System.Windows.Forms.Label: Friend WithEvents 备份计划间隔 As System.Windows.Forms.NumericUpDown: Friend WithEvents Label5 As System.Windows.Forms.Label: Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 单位名称 As System.Windows.Forms.TextBox: Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 退出提醒备份 As System.Windows.Forms.CheckBox: Friend WithEvents 结账前备份 As System.Windows.Forms.CheckBox: Friend WithEvents 备份路径 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 财务处理当前期间 As System.Windows.Forms.Label
    Friend WithEvents 启用期间 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label: Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 凭证过账前必须审核 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label: Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents 利润分配科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 本年利润科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 固定资产减值准备科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 工资管理当前期间 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 固定资产当前期间 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 单价小数位 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 数量小数位 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 出纳管理当前期间 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents 不允许跨年度反结账 As System.Windows.Forms.CheckBox
    Friend WithEvents 打印前保存凭证 As System.Windows.Forms.CheckBox
    Friend WithEvents 不允许手工修改凭证号 As System.Windows.Forms.CheckBox
    Friend WithEvents 保存后立即新增 As System.Windows.Forms.CheckBox
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 会计制度 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 地址 As System.Windows.Forms.TextBox
    Friend WithEvents 电话 As System.Windows.Forms.TextBox
    Friend WithEvents 银行账号 As System.Windows.Forms.TextBox
    Friend WithEvents 开户银行 As System.Windows.Forms.TextBox
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage5 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage6 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents 允许从总账引入日记账 As System.Windows.Forms.CheckBox
    Friend WithEvents 科目结构 As System.Windows.Forms.Label
End Class
