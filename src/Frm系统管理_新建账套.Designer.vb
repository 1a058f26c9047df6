<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm系统管理_新建账套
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.账套文件 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.单位名称 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.会计制度 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.启用期间 = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.级长1 = New System.Windows.Forms.NumericUpDown
        Me.级长2 = New System.Windows.Forms.NumericUpDown
        Me.级长3 = New System.Windows.Forms.NumericUpDown
        Me.级长4 = New System.Windows.Forms.NumericUpDown
        Me.级长5 = New System.Windows.Forms.NumericUpDown
        Me.级长6 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        CType(Me.级长1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.级长2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.级长3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.级长4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.级长5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.级长6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "账套文件："
        '
        '账套文件
        '
        Me.账套文件.AutoEllipsis = True
        Me.账套文件.Location = New System.Drawing.Point(98, 22)
        Me.账套文件.Name = "账套文件"
        Me.账套文件.Size = New System.Drawing.Size(282, 12)
        Me.账套文件.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "单位名称："
        '
        '单位名称
        '
        Me.单位名称.Location = New System.Drawing.Point(100, 54)
        Me.单位名称.MaxLength = 100
        Me.单位名称.Name = "单位名称"
        Me.单位名称.Size = New System.Drawing.Size(280, 21)
        Me.单位名称.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "会计制度："
        '
        '会计制度
        '
        Me.会计制度.FormattingEnabled = True
        Me.会计制度.Items.AddRange(New Object() {"企业会计准则", "小企业会计准则", "企业会计制度", "小企业会计制度"})
        Me.会计制度.Location = New System.Drawing.Point(100, 88)
        Me.会计制度.Name = "会计制度"
        Me.会计制度.Size = New System.Drawing.Size(280, 20)
        Me.会计制度.TabIndex = 5
        Me.会计制度.Text = "企业会计准则"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "启用期间："
        '
        '启用期间
        '
        Me.启用期间.CustomFormat = "yyyy年MM月"
        Me.启用期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.启用期间.Location = New System.Drawing.Point(100, 122)
        Me.启用期间.Name = "启用期间"
        Me.启用期间.ShowUpDown = True
        Me.启用期间.Size = New System.Drawing.Size(120, 21)
        Me.启用期间.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "科目结构："
        '
        '级长1
        '
        Me.级长1.Location = New System.Drawing.Point(100, 156)
        Me.级长1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.级长1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.级长1.Name = "级长1"
        Me.级长1.Size = New System.Drawing.Size(40, 21)
        Me.级长1.TabIndex = 9
        Me.级长1.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        '级长2
        '
        Me.级长2.Location = New System.Drawing.Point(147, 156)
        Me.级长2.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.级长2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.级长2.Name = "级长2"
        Me.级长2.Size = New System.Drawing.Size(40, 21)
        Me.级长2.TabIndex = 10
        Me.级长2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        '级长3
        '
        Me.级长3.Location = New System.Drawing.Point(194, 156)
        Me.级长3.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.级长3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.级长3.Name = "级长3"
        Me.级长3.Size = New System.Drawing.Size(40, 21)
        Me.级长3.TabIndex = 11
        Me.级长3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        '级长4
        '
        Me.级长4.Location = New System.Drawing.Point(241, 156)
        Me.级长4.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.级长4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.级长4.Name = "级长4"
        Me.级长4.Size = New System.Drawing.Size(40, 21)
        Me.级长4.TabIndex = 12
        Me.级长4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        '级长5
        '
        Me.级长5.Location = New System.Drawing.Point(288, 156)
        Me.级长5.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.级长5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.级长5.Name = "级长5"
        Me.级长5.Size = New System.Drawing.Size(40, 21)
        Me.级长5.TabIndex = 13
        Me.级长5.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        '级长6
        '
        Me.级长6.Location = New System.Drawing.Point(335, 156)
        Me.级长6.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.级长6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.级长6.Name = "级长6"
        Me.级长6.Size = New System.Drawing.Size(40, 21)
        Me.级长6.TabIndex = 14
        Me.级长6.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label6.Location = New System.Drawing.Point(6, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(388, 1)
        Me.Label6.TabIndex = 15
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(224, 210)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 16
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(305, 210)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 17
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm系统管理_新建账套
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(400, 246)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.级长6)
        Me.Controls.Add(Me.级长5)
        Me.Controls.Add(Me.级长4)
        Me.Controls.Add(Me.级长3)
        Me.Controls.Add(Me.级长2)
        Me.Controls.Add(Me.级长1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.启用期间)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.会计制度)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.单位名称)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.账套文件)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm系统管理_新建账套"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新建账套"
        CType(Me.级长1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.级长2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.级长3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.级长4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.级长5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.级长6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 账套文件 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 单位名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 会计制度 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 启用期间 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 级长1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 级长2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 级长3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 级长4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 级长5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 级长6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
