<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_科目日报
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_科目日报))
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.包括未过账凭证 = New System.Windows.Forms.CheckBox
        Me.科目级别 = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.终止科目 = New C1.Win.C1Input.C1DropDownControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.起始科目 = New C1.Win.C1Input.C1DropDownControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.日期 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.科目级别, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.终止科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.起始科目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(279, 147)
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
        Me.BtnOK.Location = New System.Drawing.Point(198, 147)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 61
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '包括未过账凭证
        '
        Me.包括未过账凭证.AutoSize = True
        Me.包括未过账凭证.Location = New System.Drawing.Point(239, 97)
        Me.包括未过账凭证.Name = "包括未过账凭证"
        Me.包括未过账凭证.Size = New System.Drawing.Size(108, 16)
        Me.包括未过账凭证.TabIndex = 60
        Me.包括未过账凭证.Text = "包括未过账凭证"
        Me.包括未过账凭证.UseVisualStyleBackColor = True
        '
        '科目级别
        '
        Me.科目级别.Location = New System.Drawing.Point(99, 95)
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
        Me.Label5.Location = New System.Drawing.Point(33, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "科目级别："
        '
        '终止科目
        '
        Me.终止科目.Location = New System.Drawing.Point(239, 58)
        Me.终止科目.Name = "终止科目"
        Me.终止科目.Size = New System.Drawing.Size(113, 21)
        Me.终止科目.TabIndex = 57
        Me.终止科目.Tag = Nothing
        Me.终止科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.终止科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(216, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "至"
        '
        '起始科目
        '
        Me.起始科目.Location = New System.Drawing.Point(99, 58)
        Me.起始科目.Name = "起始科目"
        Me.起始科目.Size = New System.Drawing.Size(113, 21)
        Me.起始科目.TabIndex = 55
        Me.起始科目.Tag = Nothing
        Me.起始科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.起始科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "科目代码："
        '
        '日期
        '
        Me.日期.CustomFormat = "yyyy年MM月dd日"
        Me.日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.日期.Location = New System.Drawing.Point(99, 21)
        Me.日期.Name = "日期"
        Me.日期.ShowUpDown = True
        Me.日期.Size = New System.Drawing.Size(111, 21)
        Me.日期.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "日    期："
        '
        'Frm财务处理_科目日报
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(386, 188)
        Me.Controls.Add(Me.日期)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.包括未过账凭证)
        Me.Controls.Add(Me.科目级别)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.终止科目)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.起始科目)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm科目日报"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm科目日报"
        CType(Me.科目级别, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.终止科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.起始科目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 包括未过账凭证 As System.Windows.Forms.CheckBox
    Friend WithEvents 科目级别 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 终止科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 起始科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
