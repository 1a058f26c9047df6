<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm公共_基础资料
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm公共_基础资料))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.BtnDelRow = New C1.Win.C1Input.C1Button()
        Me.BtnAddRow = New C1.Win.C1Input.C1Button()
        Me.BtnDown = New C1.Win.C1Input.C1Button()
        Me.BtnUp = New C1.Win.C1Input.C1Button()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.BtnModify = New C1.Win.C1Input.C1Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(199, 200)
        Me.ListBox1.TabIndex = 1
        '
        'BtnDelRow
        '
        Me.BtnDelRow.Image = CType(resources.GetObject("BtnDelRow.Image"), System.Drawing.Image)
        Me.BtnDelRow.Location = New System.Drawing.Point(217, 133)
        Me.BtnDelRow.Name = "BtnDelRow"
        Me.BtnDelRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnDelRow.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.BtnDelRow, "删除")
        Me.BtnDelRow.UseVisualStyleBackColor = True
        Me.BtnDelRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnAddRow
        '
        Me.BtnAddRow.Image = CType(resources.GetObject("BtnAddRow.Image"), System.Drawing.Image)
        Me.BtnAddRow.Location = New System.Drawing.Point(217, 79)
        Me.BtnAddRow.Name = "BtnAddRow"
        Me.BtnAddRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnAddRow.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.BtnAddRow, "新增")
        Me.BtnAddRow.UseVisualStyleBackColor = True
        Me.BtnAddRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnDown
        '
        Me.BtnDown.Location = New System.Drawing.Point(217, 187)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(26, 23)
        Me.BtnDown.TabIndex = 69
        Me.BtnDown.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.BtnDown, "下移")
        Me.BtnDown.UseVisualStyleBackColor = True
        Me.BtnDown.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnUp
        '
        Me.BtnUp.Location = New System.Drawing.Point(217, 160)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(26, 23)
        Me.BtnUp.TabIndex = 68
        Me.BtnUp.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.BtnUp, "上移")
        Me.BtnUp.UseVisualStyleBackColor = True
        Me.BtnUp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(227, 41)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 71
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(227, 12)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 70
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnModify
        '
        Me.BtnModify.Image = CType(resources.GetObject("BtnModify.Image"), System.Drawing.Image)
        Me.BtnModify.Location = New System.Drawing.Point(217, 106)
        Me.BtnModify.Name = "BtnModify"
        Me.BtnModify.Size = New System.Drawing.Size(26, 23)
        Me.BtnModify.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.BtnModify, "修改")
        Me.BtnModify.UseVisualStyleBackColor = True
        Me.BtnModify.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Frm公共_基础资料
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(319, 225)
        Me.Controls.Add(Me.BtnModify)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.BtnDelRow)
        Me.Controls.Add(Me.BtnAddRow)
        Me.Controls.Add(Me.ListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm基础资料"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基础资料"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents BtnDelRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAddRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDown As C1.Win.C1Input.C1Button
    Friend WithEvents BtnUp As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnModify As C1.Win.C1Input.C1Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
