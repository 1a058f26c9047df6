<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_试算平衡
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_试算平衡))
        Me.包括未过账凭证 = New System.Windows.Forms.CheckBox
        Me.科目级别 = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.期间 = New 期间选择框
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        CType(Me.科目级别, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '包括未过账凭证
        '
        Me.包括未过账凭证.AutoSize = True
        Me.包括未过账凭证.Location = New System.Drawing.Point(94, 95)
        Me.包括未过账凭证.Name = "包括未过账凭证"
        Me.包括未过账凭证.Size = New System.Drawing.Size(108, 16)
        Me.包括未过账凭证.TabIndex = 15
        Me.包括未过账凭证.Text = "包括未过账凭证"
        Me.包括未过账凭证.UseVisualStyleBackColor = True
        '
        '科目级别
        '
        Me.科目级别.Location = New System.Drawing.Point(94, 60)
        Me.科目级别.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.科目级别.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.科目级别.Name = "科目级别"
        Me.科目级别.Size = New System.Drawing.Size(111, 21)
        Me.科目级别.TabIndex = 14
        Me.科目级别.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "科目级别："
        '
        '期间
        '
        Me.期间.CustomFormat = "yyyy年MM月"
        Me.期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.期间.Location = New System.Drawing.Point(94, 25)
        Me.期间.Name = "期间"
        Me.期间.ShowUpDown = True
        Me.期间.Size = New System.Drawing.Size(111, 21)
        Me.期间.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "会计期间："
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(237, 66)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 51
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(237, 26)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 50
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm财务处理_试算平衡
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(324, 137)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.包括未过账凭证)
        Me.Controls.Add(Me.科目级别)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.期间)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm试算平衡"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm试算平衡"
        CType(Me.科目级别, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 包括未过账凭证 As System.Windows.Forms.CheckBox
    Friend WithEvents 科目级别 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 期间 As 期间选择框
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
End Class
