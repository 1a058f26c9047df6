<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_凭证汇总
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_凭证汇总))
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.科目级别 = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.终止日期 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.起始日期 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.凭证字 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.范围 = New System.Windows.Forms.ComboBox
        Me.起始凭证号 = New System.Windows.Forms.NumericUpDown
        Me.终止凭证号 = New System.Windows.Forms.NumericUpDown
        CType(Me.科目级别, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.起始凭证号, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.终止凭证号, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(276, 185)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 62
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(195, 185)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 61
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '科目级别
        '
        Me.科目级别.Location = New System.Drawing.Point(98, 136)
        Me.科目级别.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.科目级别.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.科目级别.Name = "科目级别"
        Me.科目级别.Size = New System.Drawing.Size(109, 21)
        Me.科目级别.TabIndex = 59
        Me.科目级别.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "科目级别："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(215, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "至"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "凭 证 号："
        '
        '终止日期
        '
        Me.终止日期.CustomFormat = "yyyy年MM月dd日"
        Me.终止日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.终止日期.Location = New System.Drawing.Point(238, 22)
        Me.终止日期.Name = "终止日期"
        Me.终止日期.ShowUpDown = True
        Me.终止日期.Size = New System.Drawing.Size(113, 21)
        Me.终止日期.TabIndex = 53
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(215, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "至"
        '
        '起始日期
        '
        Me.起始日期.CustomFormat = "yyyy年MM月dd日"
        Me.起始日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.起始日期.Location = New System.Drawing.Point(98, 22)
        Me.起始日期.Name = "起始日期"
        Me.起始日期.ShowUpDown = True
        Me.起始日期.Size = New System.Drawing.Size(111, 21)
        Me.起始日期.TabIndex = 51
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "日    期："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "凭 证 字："
        '
        '凭证字
        '
        Me.凭证字.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.凭证字.FormattingEnabled = True
        Me.凭证字.Items.AddRange(New Object() {"<全部>"})
        Me.凭证字.Location = New System.Drawing.Point(98, 60)
        Me.凭证字.Name = "凭证字"
        Me.凭证字.Size = New System.Drawing.Size(109, 20)
        Me.凭证字.TabIndex = 64
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(215, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "范围："
        '
        '范围
        '
        Me.范围.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.范围.FormattingEnabled = True
        Me.范围.Items.AddRange(New Object() {"所有凭证", "已过账凭证", "未过账凭证"})
        Me.范围.Location = New System.Drawing.Point(262, 136)
        Me.范围.Name = "范围"
        Me.范围.Size = New System.Drawing.Size(89, 20)
        Me.范围.TabIndex = 66
        '
        '起始凭证号
        '
        Me.起始凭证号.Enabled = False
        Me.起始凭证号.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.起始凭证号.Location = New System.Drawing.Point(98, 98)
        Me.起始凭证号.Name = "起始凭证号"
        Me.起始凭证号.Size = New System.Drawing.Size(109, 21)
        Me.起始凭证号.TabIndex = 67
        '
        '终止凭证号
        '
        Me.终止凭证号.Enabled = False
        Me.终止凭证号.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.终止凭证号.Location = New System.Drawing.Point(242, 98)
        Me.终止凭证号.Name = "终止凭证号"
        Me.终止凭证号.Size = New System.Drawing.Size(109, 21)
        Me.终止凭证号.TabIndex = 68
        '
        'Frm凭证汇总
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(385, 220)
        Me.Controls.Add(Me.终止凭证号)
        Me.Controls.Add(Me.起始凭证号)
        Me.Controls.Add(Me.范围)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.凭证字)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.科目级别)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.终止日期)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.起始日期)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm凭证汇总"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "凭证汇总"
        CType(Me.科目级别, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.起始凭证号, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.终止凭证号, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 科目级别 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 终止日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 起始日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 凭证字 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 范围 As System.Windows.Forms.ComboBox
    Friend WithEvents 起始凭证号 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 终止凭证号 As System.Windows.Forms.NumericUpDown
End Class
