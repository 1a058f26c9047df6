<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资管理_资料表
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.BtnAddRow = New C1.Win.C1Input.C1Button
        Me.BtnModify = New C1.Win.C1Input.C1Button
        Me.BtnDelRow = New C1.Win.C1Input.C1Button
        Me.BtnUp = New C1.Win.C1Input.C1Button
        Me.BtnDown = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(199, 196)
        Me.ListBox1.TabIndex = 0
        '
        'BtnAddRow
        '
        Me.BtnAddRow.Location = New System.Drawing.Point(217, 79)
        Me.BtnAddRow.Name = "BtnAddRow"
        Me.BtnAddRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnAddRow.TabIndex = 1
        Me.BtnAddRow.Text = "+"
        Me.ToolTip1.SetToolTip(Me.BtnAddRow, "新增")
        Me.BtnAddRow.UseVisualStyleBackColor = True
        Me.BtnAddRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnModify
        '
        Me.BtnModify.Location = New System.Drawing.Point(217, 106)
        Me.BtnModify.Name = "BtnModify"
        Me.BtnModify.Size = New System.Drawing.Size(26, 23)
        Me.BtnModify.TabIndex = 2
        Me.BtnModify.Text = "…"
        Me.ToolTip1.SetToolTip(Me.BtnModify, "修改")
        Me.BtnModify.UseVisualStyleBackColor = True
        Me.BtnModify.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDelRow
        '
        Me.BtnDelRow.Location = New System.Drawing.Point(217, 133)
        Me.BtnDelRow.Name = "BtnDelRow"
        Me.BtnDelRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnDelRow.TabIndex = 3
        Me.BtnDelRow.Text = "-"
        Me.ToolTip1.SetToolTip(Me.BtnDelRow, "删除")
        Me.BtnDelRow.UseVisualStyleBackColor = True
        Me.BtnDelRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnUp
        '
        Me.BtnUp.Location = New System.Drawing.Point(217, 160)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(26, 23)
        Me.BtnUp.TabIndex = 4
        Me.BtnUp.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.BtnUp, "上移")
        Me.BtnUp.UseVisualStyleBackColor = True
        Me.BtnUp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDown
        '
        Me.BtnDown.Location = New System.Drawing.Point(217, 187)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(26, 23)
        Me.BtnDown.TabIndex = 5
        Me.BtnDown.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.BtnDown, "下移")
        Me.BtnDown.UseVisualStyleBackColor = True
        Me.BtnDown.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(252, 12)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Frm工资管理_资料表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnOK
        Me.ClientSize = New System.Drawing.Size(339, 222)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.BtnAddRow)
        Me.Controls.Add(Me.BtnModify)
        Me.Controls.Add(Me.BtnDelRow)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm工资管理_资料表"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "资料表"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents BtnAddRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnModify As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDelRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnUp As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDown As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
