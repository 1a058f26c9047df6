<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_科目明细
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_科目明细))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.科目代码 = New System.Windows.Forms.TextBox
        Me.助记码 = New System.Windows.Forms.TextBox
        Me.科目名称 = New System.Windows.Forms.TextBox
        Me.科目类别 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.贷方 = New System.Windows.Forms.RadioButton
        Me.借方 = New System.Windows.Forms.RadioButton
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.结算类科目 = New System.Windows.Forms.CheckBox
        Me.数量金额核算 = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "科目代码："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(217, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "助记码："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "科目名称："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "科目类别："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '科目代码
        '
        Me.科目代码.Location = New System.Drawing.Point(90, 17)
        Me.科目代码.MaxLength = 15
        Me.科目代码.Name = "科目代码"
        Me.科目代码.Size = New System.Drawing.Size(121, 21)
        Me.科目代码.TabIndex = 4
        '
        '助记码
        '
        Me.助记码.Location = New System.Drawing.Point(276, 17)
        Me.助记码.MaxLength = 12
        Me.助记码.Name = "助记码"
        Me.助记码.Size = New System.Drawing.Size(100, 21)
        Me.助记码.TabIndex = 5
        '
        '科目名称
        '
        Me.科目名称.Location = New System.Drawing.Point(90, 66)
        Me.科目名称.MaxLength = 100
        Me.科目名称.Name = "科目名称"
        Me.科目名称.Size = New System.Drawing.Size(286, 21)
        Me.科目名称.TabIndex = 6
        '
        '科目类别
        '
        Me.科目类别.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.科目类别.FormattingEnabled = True
        Me.科目类别.Location = New System.Drawing.Point(90, 115)
        Me.科目类别.Name = "科目类别"
        Me.科目类别.Size = New System.Drawing.Size(121, 20)
        Me.科目类别.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.贷方)
        Me.GroupBox1.Controls.Add(Me.借方)
        Me.GroupBox1.Location = New System.Drawing.Point(219, 93)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(157, 65)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "余额方向"
        '
        '贷方
        '
        Me.贷方.AutoSize = True
        Me.贷方.Location = New System.Drawing.Point(93, 26)
        Me.贷方.Name = "贷方"
        Me.贷方.Size = New System.Drawing.Size(47, 16)
        Me.贷方.TabIndex = 1
        Me.贷方.TabStop = True
        Me.贷方.Text = "贷方"
        Me.贷方.UseVisualStyleBackColor = True
        '
        '借方
        '
        Me.借方.AutoSize = True
        Me.借方.Location = New System.Drawing.Point(17, 26)
        Me.借方.Name = "借方"
        Me.借方.Size = New System.Drawing.Size(47, 16)
        Me.借方.TabIndex = 0
        Me.借方.TabStop = True
        Me.借方.Text = "借方"
        Me.借方.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(208, 182)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 9
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(301, 182)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 10
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '结算类科目
        '
        Me.结算类科目.AutoSize = True
        Me.结算类科目.Location = New System.Drawing.Point(21, 142)
        Me.结算类科目.Name = "结算类科目"
        Me.结算类科目.Size = New System.Drawing.Size(84, 16)
        Me.结算类科目.TabIndex = 11
        Me.结算类科目.Text = "结算类科目"
        Me.结算类科目.UseVisualStyleBackColor = True
        '
        '数量金额核算
        '
        Me.数量金额核算.AutoSize = True
        Me.数量金额核算.Location = New System.Drawing.Point(117, 142)
        Me.数量金额核算.Name = "数量金额核算"
        Me.数量金额核算.Size = New System.Drawing.Size(96, 16)
        Me.数量金额核算.TabIndex = 13
        Me.数量金额核算.Text = "数量金额核算"
        Me.数量金额核算.UseVisualStyleBackColor = True
        '
        'Frm科目明细
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(394, 222)
        Me.Controls.Add(Me.数量金额核算)
        Me.Controls.Add(Me.结算类科目)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.科目类别)
        Me.Controls.Add(Me.科目名称)
        Me.Controls.Add(Me.助记码)
        Me.Controls.Add(Me.科目代码)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm科目明细"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "科目明细"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 科目代码 As System.Windows.Forms.TextBox
    Friend WithEvents 助记码 As System.Windows.Forms.TextBox
    Friend WithEvents 科目名称 As System.Windows.Forms.TextBox
    Friend WithEvents 科目类别 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 借方 As System.Windows.Forms.RadioButton
    Friend WithEvents 贷方 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents 结算类科目 As System.Windows.Forms.CheckBox
    Friend WithEvents 数量金额核算 As System.Windows.Forms.CheckBox
End Class
