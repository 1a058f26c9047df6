<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm引入日记账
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm引入日记账))
        Me.终止凭证号 = New System.Windows.Forms.NumericUpDown
        Me.起始凭证号 = New System.Windows.Forms.NumericUpDown
        Me.凭证字 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.审核 = New System.Windows.Forms.GroupBox
        Me.r21 = New System.Windows.Forms.RadioButton
        Me.r22 = New System.Windows.Forms.RadioButton
        Me.r23 = New System.Windows.Forms.RadioButton
        Me.过账 = New System.Windows.Forms.GroupBox
        Me.r11 = New System.Windows.Forms.RadioButton
        Me.r13 = New System.Windows.Forms.RadioButton
        Me.r12 = New System.Windows.Forms.RadioButton
        Me.制单人 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.终止日期 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.起始日期 = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.终止凭证号, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.起始凭证号, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.审核.SuspendLayout()
        Me.过账.SuspendLayout()
        Me.SuspendLayout()
        '
        '终止凭证号
        '
        Me.终止凭证号.Enabled = False
        Me.终止凭证号.Location = New System.Drawing.Point(223, 66)
        Me.终止凭证号.Name = "终止凭证号"
        Me.终止凭证号.Size = New System.Drawing.Size(113, 21)
        Me.终止凭证号.TabIndex = 74
        '
        '起始凭证号
        '
        Me.起始凭证号.Enabled = False
        Me.起始凭证号.Location = New System.Drawing.Point(83, 66)
        Me.起始凭证号.Name = "起始凭证号"
        Me.起始凭证号.Size = New System.Drawing.Size(111, 21)
        Me.起始凭证号.TabIndex = 73
        '
        '凭证字
        '
        Me.凭证字.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.凭证字.FormattingEnabled = True
        Me.凭证字.Items.AddRange(New Object() {"<全部>"})
        Me.凭证字.Location = New System.Drawing.Point(83, 39)
        Me.凭证字.Name = "凭证字"
        Me.凭证字.Size = New System.Drawing.Size(111, 20)
        Me.凭证字.TabIndex = 72
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "凭 证 字："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(200, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "至"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "凭 证 号："
        '
        '审核
        '
        Me.审核.Controls.Add(Me.r21)
        Me.审核.Controls.Add(Me.r22)
        Me.审核.Controls.Add(Me.r23)
        Me.审核.Location = New System.Drawing.Point(21, 150)
        Me.审核.Name = "审核"
        Me.审核.Size = New System.Drawing.Size(333, 51)
        Me.审核.TabIndex = 76
        Me.审核.TabStop = False
        Me.审核.Text = "审核"
        '
        'r21
        '
        Me.r21.AutoSize = True
        Me.r21.Location = New System.Drawing.Point(28, 20)
        Me.r21.Name = "r21"
        Me.r21.Size = New System.Drawing.Size(59, 16)
        Me.r21.TabIndex = 0
        Me.r21.Text = "未审核"
        Me.r21.UseVisualStyleBackColor = True
        '
        'r22
        '
        Me.r22.AutoSize = True
        Me.r22.Location = New System.Drawing.Point(143, 20)
        Me.r22.Name = "r22"
        Me.r22.Size = New System.Drawing.Size(59, 16)
        Me.r22.TabIndex = 1
        Me.r22.Text = "已审核"
        Me.r22.UseVisualStyleBackColor = True
        '
        'r23
        '
        Me.r23.AutoSize = True
        Me.r23.Checked = True
        Me.r23.Location = New System.Drawing.Point(258, 20)
        Me.r23.Name = "r23"
        Me.r23.Size = New System.Drawing.Size(47, 16)
        Me.r23.TabIndex = 2
        Me.r23.TabStop = True
        Me.r23.Text = "全部"
        Me.r23.UseVisualStyleBackColor = True
        '
        '过账
        '
        Me.过账.Controls.Add(Me.r11)
        Me.过账.Controls.Add(Me.r13)
        Me.过账.Controls.Add(Me.r12)
        Me.过账.Location = New System.Drawing.Point(21, 93)
        Me.过账.Name = "过账"
        Me.过账.Size = New System.Drawing.Size(333, 51)
        Me.过账.TabIndex = 75
        Me.过账.TabStop = False
        Me.过账.Text = "过账"
        '
        'r11
        '
        Me.r11.AutoSize = True
        Me.r11.Location = New System.Drawing.Point(28, 20)
        Me.r11.Name = "r11"
        Me.r11.Size = New System.Drawing.Size(59, 16)
        Me.r11.TabIndex = 0
        Me.r11.Text = "未过账"
        Me.r11.UseVisualStyleBackColor = True
        '
        'r13
        '
        Me.r13.AutoSize = True
        Me.r13.Checked = True
        Me.r13.Location = New System.Drawing.Point(258, 20)
        Me.r13.Name = "r13"
        Me.r13.Size = New System.Drawing.Size(47, 16)
        Me.r13.TabIndex = 2
        Me.r13.TabStop = True
        Me.r13.Text = "全部"
        Me.r13.UseVisualStyleBackColor = True
        '
        'r12
        '
        Me.r12.AutoSize = True
        Me.r12.Location = New System.Drawing.Point(143, 20)
        Me.r12.Name = "r12"
        Me.r12.Size = New System.Drawing.Size(59, 16)
        Me.r12.TabIndex = 1
        Me.r12.Text = "已过账"
        Me.r12.UseVisualStyleBackColor = True
        '
        '制单人
        '
        Me.制单人.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.制单人.FormattingEnabled = True
        Me.制单人.Items.AddRange(New Object() {"<全部>"})
        Me.制单人.Location = New System.Drawing.Point(251, 39)
        Me.制单人.Name = "制单人"
        Me.制单人.Size = New System.Drawing.Size(85, 20)
        Me.制单人.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(199, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "制单人："
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(261, 216)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 81
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(180, 216)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 80
        Me.BtnOK.Text = "引入"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '终止日期
        '
        Me.终止日期.CustomFormat = "yyyy年MM月dd日"
        Me.终止日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.终止日期.Location = New System.Drawing.Point(223, 12)
        Me.终止日期.Name = "终止日期"
        Me.终止日期.ShowUpDown = True
        Me.终止日期.Size = New System.Drawing.Size(113, 21)
        Me.终止日期.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(200, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "至"
        '
        '起始日期
        '
        Me.起始日期.CustomFormat = "yyyy年MM月dd日"
        Me.起始日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.起始日期.Location = New System.Drawing.Point(83, 12)
        Me.起始日期.Name = "起始日期"
        Me.起始日期.ShowUpDown = True
        Me.起始日期.Size = New System.Drawing.Size(111, 21)
        Me.起始日期.TabIndex = 83
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "日    期："
        '
        'Frm引入日记账
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(374, 254)
        Me.Controls.Add(Me.终止日期)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.起始日期)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.制单人)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.审核)
        Me.Controls.Add(Me.过账)
        Me.Controls.Add(Me.终止凭证号)
        Me.Controls.Add(Me.起始凭证号)
        Me.Controls.Add(Me.凭证字)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm引入日记账"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "引入日记账"
        CType(Me.终止凭证号, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.起始凭证号, System.ComponentModel.ISupportInitialize).EndInit()
        Me.审核.ResumeLayout(False)
        Me.审核.PerformLayout()
        Me.过账.ResumeLayout(False)
        Me.过账.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 终止凭证号 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 起始凭证号 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 凭证字 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 审核 As System.Windows.Forms.GroupBox
    Friend WithEvents r21 As System.Windows.Forms.RadioButton
    Friend WithEvents r22 As System.Windows.Forms.RadioButton
    Friend WithEvents r23 As System.Windows.Forms.RadioButton
    Friend WithEvents 过账 As System.Windows.Forms.GroupBox
    Friend WithEvents r11 As System.Windows.Forms.RadioButton
    Friend WithEvents r13 As System.Windows.Forms.RadioButton
    Friend WithEvents r12 As System.Windows.Forms.RadioButton
    Friend WithEvents 制单人 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 终止日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 起始日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
