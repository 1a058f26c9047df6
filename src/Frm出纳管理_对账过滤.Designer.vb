<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm出纳管理_对账过滤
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm出纳管理_对账过滤))
        Me.账户 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.终止日期 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.起始日期 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.包含已勾对记录 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        '账户
        '
        Me.账户.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.账户.FormattingEnabled = True
        Me.账户.Location = New System.Drawing.Point(83, 30)
        Me.账户.Name = "账户"
        Me.账户.Size = New System.Drawing.Size(253, 20)
        Me.账户.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "账户："
        '
        '终止日期
        '
        Me.终止日期.CustomFormat = "yyyy年MM月dd日"
        Me.终止日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.终止日期.Location = New System.Drawing.Point(223, 68)
        Me.终止日期.Name = "终止日期"
        Me.终止日期.ShowUpDown = True
        Me.终止日期.Size = New System.Drawing.Size(113, 21)
        Me.终止日期.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "至"
        '
        '起始日期
        '
        Me.起始日期.CustomFormat = "yyyy年MM月dd日"
        Me.起始日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.起始日期.Location = New System.Drawing.Point(83, 68)
        Me.起始日期.Name = "起始日期"
        Me.起始日期.ShowUpDown = True
        Me.起始日期.Size = New System.Drawing.Size(111, 21)
        Me.起始日期.TabIndex = 72
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "日期："
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(261, 151)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 78
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(180, 151)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 77
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '包含已勾对记录
        '
        Me.包含已勾对记录.AutoSize = True
        Me.包含已勾对记录.Checked = True
        Me.包含已勾对记录.CheckState = System.Windows.Forms.CheckState.Checked
        Me.包含已勾对记录.Location = New System.Drawing.Point(83, 108)
        Me.包含已勾对记录.Name = "包含已勾对记录"
        Me.包含已勾对记录.Size = New System.Drawing.Size(108, 16)
        Me.包含已勾对记录.TabIndex = 79
        Me.包含已勾对记录.Text = "包含已勾对记录"
        Me.包含已勾对记录.UseVisualStyleBackColor = True
        '
        'Frm出纳对账过滤
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(374, 186)
        Me.Controls.Add(Me.包含已勾对记录)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.账户)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.终止日期)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.起始日期)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm出纳对账过滤"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm出纳对账过滤"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 账户 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 终止日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 起始日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 包含已勾对记录 As System.Windows.Forms.CheckBox
End Class
