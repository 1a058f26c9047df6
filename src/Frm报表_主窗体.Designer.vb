<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm报表_主窗体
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
        Me.保存 = New C1.Win.C1Command.C1Command
        Me.计算 = New C1.Win.C1Command.C1Command
        Me.公式 = New C1.Win.C1Command.C1Command
        Me.单元格格式 = New C1.Win.C1Command.C1Command
        Me.预览 = New C1.Win.C1Command.C1Command
        Me.打印 = New C1.Win.C1Command.C1Command
        Me.关闭 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.单元格 = New System.Windows.Forms.Label
        Me.AxF1Book1 = New AxTTF160.AxF1Book
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.保存)
        Me.C1CommandHolder1.Commands.Add(Me.计算)
        Me.C1CommandHolder1.Commands.Add(Me.公式)
        Me.C1CommandHolder1.Commands.Add(Me.单元格格式)
        Me.C1CommandHolder1.Commands.Add(Me.预览)
        Me.C1CommandHolder1.Commands.Add(Me.打印)
        Me.C1CommandHolder1.Commands.Add(Me.关闭)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '保存
        '
        Me.保存.Name = "保存"
        Me.保存.Text = "保存"
        '
        '计算
        '
        Me.计算.Name = "计算"
        Me.计算.Text = "计算"
        '
        '公式
        '
        Me.公式.Name = "公式"
        Me.公式.Text = "公式"
        '
        '单元格格式
        '
        Me.单元格格式.Name = "单元格格式"
        Me.单元格格式.Text = "格式"
        '
        '预览
        '
        Me.预览.Name = "预览"
        Me.预览.Text = "预览"
        '
        '打印
        '
        Me.打印.Name = "打印"
        Me.打印.Text = "打印"
        '
        '关闭
        '
        Me.关闭.Name = "关闭"
        Me.关闭.Text = "关闭"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.保存
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.计算
        Me.C1CommandLink2.SortOrder = 1
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.公式
        Me.C1CommandLink3.SortOrder = 2
        Me.C1CommandLink3.Delimiter = True
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.单元格格式
        Me.C1CommandLink4.SortOrder = 3
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.预览
        Me.C1CommandLink5.SortOrder = 4
        Me.C1CommandLink5.Delimiter = True
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.打印
        Me.C1CommandLink6.SortOrder = 5
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.关闭
        Me.C1CommandLink7.SortOrder = 6
        Me.C1CommandLink7.Delimiter = True
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.AutoSize = False
        Me.C1CommandDock1.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(860, 30)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.ButtonLookHorz = C1.Win.C1Command.ButtonLookFlags.Text
        Me.C1ToolBar1.ButtonWidth = 48
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7})
        Me.C1ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(860, 28)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.单元格)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(860, 22)
        Me.Panel1.TabIndex = 1
        '
        '单元格
        '
        Me.单元格.AutoEllipsis = True
        Me.单元格.Dock = System.Windows.Forms.DockStyle.Fill
        Me.单元格.Name = "单元格"
        Me.单元格.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AxF1Book1
        '
        Me.AxF1Book1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxF1Book1.Location = New System.Drawing.Point(0, 52)
        Me.AxF1Book1.Name = "AxF1Book1"
        Me.AxF1Book1.Size = New System.Drawing.Size(860, 428)
        Me.AxF1Book1.TabIndex = 0
        '
        'Frm报表_主窗体
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 480)
        Me.Controls.Add(Me.AxF1Book1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Name = "Frm报表_主窗体"
        Me.Text = "报表"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents 保存 As C1.Win.C1Command.C1Command
    Friend WithEvents 计算 As C1.Win.C1Command.C1Command
    Friend WithEvents 公式 As C1.Win.C1Command.C1Command
    Friend WithEvents 单元格格式 As C1.Win.C1Command.C1Command
    Friend WithEvents 预览 As C1.Win.C1Command.C1Command
    Friend WithEvents 打印 As C1.Win.C1Command.C1Command
    Friend WithEvents 关闭 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 单元格 As System.Windows.Forms.Label
    Friend WithEvents AxF1Book1 As AxTTF160.AxF1Book
End Class
