<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMdi
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.操作员 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.当前功能 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.当前期间 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.单位名称 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Msg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.授权状态 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.操作员, Me.当前功能, Me.当前期间, Me.单位名称, Me.Msg, Me.授权状态})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        '操作员
        '
        Me.操作员.Name = "操作员"
        Me.操作员.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        '
        '当前功能
        '
        Me.当前功能.Name = "当前功能"
        Me.当前功能.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        '当前期间
        '
        Me.当前期间.Name = "当前期间"
        '
        '单位名称
        '
        Me.单位名称.Name = "单位名称"
        Me.单位名称.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        'Msg
        '
        Me.Msg.Name = "Msg"
        Me.Msg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.Msg.Spring = True
        Me.Msg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Msg.Text = "就绪"
        '
        '授权状态
        '
        Me.授权状态.Name = "授权状态"
        Me.授权状态.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        'FrmMdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.StatusStrip1)
        Me.IsMdiContainer = True
        Me.Name = "FrmMdi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "jalbelor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents 操作员 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 当前功能 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 当前期间 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 单位名称 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Msg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 授权状态 As System.Windows.Forms.ToolStripStatusLabel
End Class
