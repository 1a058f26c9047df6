<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资管理_职员信息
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm工资管理_职员信息))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.取消 = New C1.Win.C1Command.C1Command
        Me.cmdfile = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.第一 = New C1.Win.C1Command.C1Command
        Me.上一 = New C1.Win.C1Command.C1Command
        Me.下一 = New C1.Win.C1Command.C1Command
        Me.最后 = New C1.Win.C1Command.C1Command
        Me.资料表 = New C1.Win.C1Command.C1Command
        Me.cmdedit = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.添加相片 = New C1.Win.C1Command.C1Command
        Me.删除相片 = New C1.Win.C1Command.C1Command
        Me.导出相片 = New C1.Win.C1Command.C1Command
        Me.人事项目公式 = New C1.Win.C1Command.C1Command
        Me.生成职员档案表 = New C1.Win.C1Command.C1Command
        Me.相片 = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.不参与工资核算 = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.取消)
        Me.C1CommandHolder1.Commands.Add(Me.cmdfile)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.第一)
        Me.C1CommandHolder1.Commands.Add(Me.上一)
        Me.C1CommandHolder1.Commands.Add(Me.下一)
        Me.C1CommandHolder1.Commands.Add(Me.最后)
        Me.C1CommandHolder1.Commands.Add(Me.资料表)
        Me.C1CommandHolder1.Commands.Add(Me.cmdedit)
        Me.C1CommandHolder1.Commands.Add(Me.添加相片)
        Me.C1CommandHolder1.Commands.Add(Me.删除相片)
        Me.C1CommandHolder1.Commands.Add(Me.导出相片)
        Me.C1CommandHolder1.Commands.Add(Me.人事项目公式)
        Me.C1CommandHolder1.Commands.Add(Me.生成职员档案表)
        Me.C1CommandHolder1.Commands.Add(Me.相片)
        Me.C1CommandHolder1.ImageList = Me.ImageList1
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '保存
        '
        Me.保存.ImageIndex = 5
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        '取消
        '
        Me.取消.ImageIndex = 9
        Me.取消.Name = "取消"
        Me.取消.Text = "取消"
        '
        'cmdfile
        '
        Me.cmdfile.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink19, Me.C1CommandLink9, Me.C1CommandLink14})
        Me.cmdfile.HideNonRecentLinks = False
        Me.cmdfile.Name = "cmdfile"
        Me.cmdfile.Text = "文件(&F)"
        Me.cmdfile.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.保存
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.取消
        Me.C1CommandLink9.SortOrder = 1
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.关闭
        Me.C1CommandLink14.Delimiter = True
        Me.C1CommandLink14.SortOrder = 2
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        '第一
        '
        Me.第一.Enabled = False
        Me.第一.ImageIndex = 7
        Me.第一.Name = "第一"
        Me.第一.Text = "第一"
        '
        '上一
        '
        Me.上一.Enabled = False
        Me.上一.ImageIndex = 11
        Me.上一.Name = "上一"
        Me.上一.Text = "上一"
        '
        '下一
        '
        Me.下一.Enabled = False
        Me.下一.ImageIndex = 14
        Me.下一.Name = "下一"
        Me.下一.Text = "下一"
        '
        '最后
        '
        Me.最后.Enabled = False
        Me.最后.ImageIndex = 18
        Me.最后.Name = "最后"
        Me.最后.Text = "最后"
        '
        '资料表
        '
        Me.资料表.Enabled = False
        Me.资料表.ImageIndex = 19
        Me.资料表.Name = "资料表"
        Me.资料表.Text = "资料表"
        '
        'cmdedit
        '
        Me.cmdedit.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink4, Me.C1CommandLink13, Me.C1CommandLink10, Me.C1CommandLink5})
        Me.cmdedit.HideNonRecentLinks = False
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Text = "编辑(&E)"
        Me.cmdedit.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.第一
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.上一
        Me.C1CommandLink4.SortOrder = 1
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.下一
        Me.C1CommandLink13.SortOrder = 2
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.最后
        Me.C1CommandLink10.SortOrder = 3
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.资料表
        Me.C1CommandLink5.Delimiter = True
        Me.C1CommandLink5.SortOrder = 4
        '
        '添加相片
        '
        Me.添加相片.Name = "添加相片"
        Me.添加相片.Text = "添加相片"
        '
        '删除相片
        '
        Me.删除相片.Name = "删除相片"
        Me.删除相片.Text = "删除相片"
        '
        '导出相片
        '
        Me.导出相片.Name = "导出相片"
        Me.导出相片.Text = "导出相片"
        '
        '人事项目公式
        '
        Me.人事项目公式.Name = "人事项目公式"
        Me.人事项目公式.Text = "人事项目公式"
        '
        '生成职员档案表
        '
        Me.生成职员档案表.Name = "生成职员档案表"
        Me.生成职员档案表.Text = "生成职员档案表"
        '
        '相片
        '
        Me.相片.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink8, Me.C1CommandLink16, Me.C1CommandLink18})
        Me.相片.HideNonRecentLinks = False
        Me.相片.ImageIndex = 20
        Me.相片.Name = "相片"
        Me.相片.ShowToolTips = True
        Me.相片.Text = "相片"
        Me.相片.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.添加相片
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.删除相片
        Me.C1CommandLink16.SortOrder = 1
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.导出相片
        Me.C1CommandLink18.SortOrder = 2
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
        Me.ImageList1.Images.SetKeyName(8, "列属性.png")
        Me.ImageList1.Images.SetKeyName(9, "取消.png")
        Me.ImageList1.Images.SetKeyName(10, "删除1.png")
        Me.ImageList1.Images.SetKeyName(11, "上一.png")
        Me.ImageList1.Images.SetKeyName(12, "升序.png")
        Me.ImageList1.Images.SetKeyName(13, "刷新.png")
        Me.ImageList1.Images.SetKeyName(14, "下一.png")
        Me.ImageList1.Images.SetKeyName(15, "新增.png")
        Me.ImageList1.Images.SetKeyName(16, "修改.png")
        Me.ImageList1.Images.SetKeyName(17, "预览.png")
        Me.ImageList1.Images.SetKeyName(18, "最后.png")
        Me.ImageList1.Images.SetKeyName(19, "资料.png")
        Me.ImageList1.Images.SetKeyName(20, "相片.png")
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.Panel1)
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 25)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(753, 44)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelowImage
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 60
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink6, Me.C1CommandLink23, Me.C1CommandLink15, Me.C1CommandLink17, Me.C1CommandLink25, Me.C1CommandLink26, Me.C1CommandLink7, Me.C1CommandLink2})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(490, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.保存
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.取消
        Me.C1CommandLink23.SortOrder = 1
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.第一
        Me.C1CommandLink15.Delimiter = True
        Me.C1CommandLink15.SortOrder = 2
        Me.C1CommandLink15.Text = "第一"
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.上一
        Me.C1CommandLink17.SortOrder = 3
        Me.C1CommandLink17.Text = "上一"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.Command = Me.下一
        Me.C1CommandLink25.SortOrder = 4
        Me.C1CommandLink25.Text = "下一"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.Command = Me.最后
        Me.C1CommandLink26.SortOrder = 5
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.资料表
        Me.C1CommandLink7.Delimiter = True
        Me.C1CommandLink7.SortOrder = 6
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.相片
        Me.C1CommandLink2.Delimiter = True
        Me.C1CommandLink2.SortOrder = 7
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(753, 25)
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
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 69)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 0
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.Fixed = 0
        Me.C1FlexGrid1.Rows.MaxSize = 22
        Me.C1FlexGrid1.Rows.MinSize = 22
        Me.C1FlexGrid1.Size = New System.Drawing.Size(753, 485)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        '不参与工资核算
        '
        Me.不参与工资核算.AutoSize = True
        Me.不参与工资核算.Location = New System.Drawing.Point(3, 14)
        Me.不参与工资核算.Name = "不参与工资核算"
        Me.不参与工资核算.Size = New System.Drawing.Size(108, 16)
        Me.不参与工资核算.TabIndex = 1
        Me.不参与工资核算.Text = "不参与工资核算"
        Me.不参与工资核算.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.不参与工资核算)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(646, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(107, 44)
        Me.Panel1.TabIndex = 2
        '
        'Frm工资管理_职员信息
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(753, 554)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm工资管理_职员信息"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "职员信息"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdfile As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 取消 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 关闭 As C1.Win.C1Command.C1Command
    Friend WithEvents cmdedit As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 资料表 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink23 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1MainMenu1 As C1.Win.C1Command.C1MainMenu
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 第一 As C1.Win.C1Command.C1Command
    Friend WithEvents 上一 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink25 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 下一 As C1.Win.C1Command.C1Command
    Friend WithEvents 最后 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink26 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 添加相片 As C1.Win.C1Command.C1Command
    Friend WithEvents 删除相片 As C1.Win.C1Command.C1Command
    Friend WithEvents 导出相片 As C1.Win.C1Command.C1Command
    Friend WithEvents 保存 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 人事项目公式 As C1.Win.C1Command.C1Command
    Friend WithEvents 生成职员档案表 As C1.Win.C1Command.C1Command
    Friend WithEvents 相片 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 不参与工资核算 As System.Windows.Forms.CheckBox
End Class
