<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm出纳管理账表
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
        Me.components = New System.ComponentModel.Container
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.打印 = New C1.Win.C1Command.C1Command
        Me.预览 = New C1.Win.C1Command.C1Command
        Me.页面设置 = New C1.Win.C1Command.C1Command
        Me.导出 = New C1.Win.C1Command.C1Command
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.过滤 = New C1.Win.C1Command.C1Command
        Me.列属性 = New C1.Win.C1Command.C1Command
        Me.新增 = New C1.Win.C1Command.C1Command
        Me.删除 = New C1.Win.C1Command.C1Command
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.引入日记账 = New C1.Win.C1Command.C1Command
        Me.引入总账数据 = New C1.Win.C1Command.C1Command
        Me.cmdfile = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1MainMenu1 = New C1.Win.C1Command.C1MainMenu
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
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
        Me.C1CommandHolder1.Commands.Add(Me.页面设置)
        Me.C1CommandHolder1.Commands.Add(Me.导出)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Commands.Add(Me.过滤)
        Me.C1CommandHolder1.Commands.Add(Me.列属性)
        Me.C1CommandHolder1.Commands.Add(Me.新增)
        Me.C1CommandHolder1.Commands.Add(Me.删除)
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.引入日记账)
        Me.C1CommandHolder1.Commands.Add(Me.引入总账数据)
        Me.C1CommandHolder1.Commands.Add(Me.cmdfile)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '打印
        '
        Me.打印.Name = "打印"
        Me.打印.Text = "打印"
        '
        '预览
        '
        Me.预览.Name = "预览"
        Me.预览.Text = "预览"
        '
        '页面设置
        '
        Me.页面设置.Name = "页面设置"
        Me.页面设置.Text = "页面设置"
        '
        '导出
        '
        Me.导出.Name = "导出"
        Me.导出.Text = "导出"
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        '过滤
        '
        Me.过滤.Name = "过滤"
        Me.过滤.Text = "过滤"
        '
        '列属性
        '
        Me.列属性.Name = "列属性"
        Me.列属性.Text = "列属性"
        '
        '新增
        '
        Me.新增.Name = "新增"
        Me.新增.Text = "新增"
        '
        '删除
        '
        Me.删除.Name = "删除"
        Me.删除.Text = "删除"
        '
        '保存
        '
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        '引入日记账
        '
        Me.引入日记账.Name = "引入日记账"
        Me.引入日记账.Text = "引入"
        '
        '引入总账数据
        '
        Me.引入总账数据.Name = "引入总账数据"
        Me.引入总账数据.Text = "引入"
        '
        'cmdfile
        '
        Me.cmdfile.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink5})
        Me.cmdfile.HideNonRecentLinks = False
        Me.cmdfile.Name = "cmdfile"
        Me.cmdfile.Text = "文件(&F)"
        Me.cmdfile.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.打印
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.预览
        Me.C1CommandLink2.SortOrder = 1
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.页面设置
        Me.C1CommandLink3.Delimiter = True
        Me.C1CommandLink3.SortOrder = 2
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.导出
        Me.C1CommandLink4.Delimiter = True
        Me.C1CommandLink4.SortOrder = 3
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.关闭
        Me.C1CommandLink5.Delimiter = True
        Me.C1CommandLink5.SortOrder = 4
        '
        'C1MainMenu1
        '
        Me.C1MainMenu1.AccessibleName = "Menu Bar"
        Me.C1MainMenu1.CommandHolder = Me.C1CommandHolder1
        Me.C1MainMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink6})
        Me.C1MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.C1MainMenu1.Name = "C1MainMenu1"
        Me.C1MainMenu1.Size = New System.Drawing.Size(907, 25)
        Me.C1MainMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.cmdfile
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
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink7, Me.C1CommandLink8, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink12, Me.C1CommandLink13, Me.C1CommandLink14, Me.C1CommandLink15, Me.C1CommandLink16, Me.C1CommandLink17, Me.C1CommandLink18})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(600, 43)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.打印
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.预览
        Me.C1CommandLink8.SortOrder = 1
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.导出
        Me.C1CommandLink9.SortOrder = 2
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.新增
        Me.C1CommandLink10.Delimiter = True
        Me.C1CommandLink10.SortOrder = 3
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.删除
        Me.C1CommandLink11.SortOrder = 4
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.保存
        Me.C1CommandLink12.SortOrder = 5
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.引入日记账
        Me.C1CommandLink13.SortOrder = 6
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.引入总账数据
        Me.C1CommandLink14.SortOrder = 7
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.过滤
        Me.C1CommandLink15.Delimiter = True
        Me.C1CommandLink15.SortOrder = 8
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.列属性
        Me.C1CommandLink16.SortOrder = 9
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.页面设置
        Me.C1CommandLink17.SortOrder = 10
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.关闭
        Me.C1CommandLink18.Delimiter = True
        Me.C1CommandLink18.SortOrder = 11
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
        Me.C1FlexGrid1.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(907, 582)
        Me.C1FlexGrid1.TabIndex = 7
        '
        'Frm出纳管理账表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(907, 652)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.C1MainMenu1)
        Me.Name = "Frm出纳管理账表"
        Me.Text = "Frm出纳管理账表"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents 打印 As C1.Win.C1Command.C1Command
    Friend WithEvents 预览 As C1.Win.C1Command.C1Command
    Friend WithEvents 页面设置 As C1.Win.C1Command.C1Command
    Friend WithEvents 导出 As C1.Win.C1Command.C1Command
    Friend WithEvents 关闭 As C1.Win.C1Command.C1Command
    Friend WithEvents 过滤 As C1.Win.C1Command.C1Command
    Friend WithEvents 列属性 As C1.Win.C1Command.C1Command
    Friend WithEvents 新增 As C1.Win.C1Command.C1Command
    Friend WithEvents 删除 As C1.Win.C1Command.C1Command
    Friend WithEvents 保存 As C1.Win.C1Command.C1Command
    Friend WithEvents 引入日记账 As C1.Win.C1Command.C1Command
    Friend WithEvents 引入总账数据 As C1.Win.C1Command.C1Command
    Friend WithEvents cmdfile As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1MainMenu1 As C1.Win.C1Command.C1MainMenu
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
End Class
