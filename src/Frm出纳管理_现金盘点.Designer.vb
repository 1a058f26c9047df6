<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm出纳管理_现金盘点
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
        Me.账户 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.盘点日期 = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.账面余额 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.实存金额 = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.差额 = New System.Windows.Forms.TextBox
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        CType(Me.实存金额, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "现金账户："
        '
        '账户
        '
        Me.账户.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.账户.Location = New System.Drawing.Point(113, 23)
        Me.账户.Name = "账户"
        Me.账户.Size = New System.Drawing.Size(200, 21)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "盘点日期："
        '
        '盘点日期
        '
        Me.盘点日期.CustomFormat = "yyyy年MM月dd日"
        Me.盘点日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.盘点日期.Location = New System.Drawing.Point(113, 56)
        Me.盘点日期.Name = "盘点日期"
        Me.盘点日期.Size = New System.Drawing.Size(200, 21)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "账面余额："
        '
        '账面余额
        '
        Me.账面余额.ReadOnly = True
        Me.账面余额.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.账面余额.Location = New System.Drawing.Point(113, 89)
        Me.账面余额.Name = "账面余额"
        Me.账面余额.Size = New System.Drawing.Size(200, 21)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "实存金额："
        '
        '实存金额
        '
        Me.实存金额.DecimalPlaces = 2
        Me.实存金额.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.实存金额.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.实存金额.ThousandsSeparator = True
        Me.实存金额.Location = New System.Drawing.Point(113, 122)
        Me.实存金额.Name = "实存金额"
        Me.实存金额.Size = New System.Drawing.Size(200, 21)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "差    额："
        '
        '差额
        '
        Me.差额.ReadOnly = True
        Me.差额.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.差额.Location = New System.Drawing.Point(113, 155)
        Me.差额.Name = "差额"
        Me.差额.Size = New System.Drawing.Size(200, 21)
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(157, 200)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.Text = "保存"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(238, 200)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.Text = "关闭"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm出纳管理_现金盘点
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(345, 240)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.差额)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.实存金额)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.账面余额)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.盘点日期)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.账户)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm出纳管理_现金盘点"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "现金盘点"
        CType(Me.实存金额, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 账户 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 盘点日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 账面余额 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 实存金额 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 差额 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
