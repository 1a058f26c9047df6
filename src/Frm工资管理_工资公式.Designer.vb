<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资管理_工资公式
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.LblItem = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.S1 = New C1.Win.C1Input.C1Button
        Me.S2 = New C1.Win.C1Input.C1Button
        Me.S3 = New C1.Win.C1Input.C1Button
        Me.S4 = New C1.Win.C1Input.C1Button
        Me.S5 = New C1.Win.C1Input.C1Button
        Me.S6 = New C1.Win.C1Input.C1Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.BtnClear = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "工资项目："
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(12, 30)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(140, 256)
        Me.ListBox1.TabIndex = 1
        '
        'LblItem
        '
        Me.LblItem.AutoSize = True
        Me.LblItem.Location = New System.Drawing.Point(166, 12)
        Me.LblItem.Name = "LblItem"
        Me.LblItem.TabIndex = 2
        Me.LblItem.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(166, 30)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(300, 110)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = ""
        '
        'S1
        '
        Me.S1.Location = New System.Drawing.Point(166, 148)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(32, 24)
        Me.S1.TabIndex = 4
        Me.S1.Text = "+"
        Me.S1.UseVisualStyleBackColor = True
        Me.S1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S2
        '
        Me.S2.Location = New System.Drawing.Point(204, 148)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(32, 24)
        Me.S2.TabIndex = 5
        Me.S2.Text = "-"
        Me.S2.UseVisualStyleBackColor = True
        Me.S2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S3
        '
        Me.S3.Location = New System.Drawing.Point(242, 148)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(32, 24)
        Me.S3.TabIndex = 6
        Me.S3.Text = "*"
        Me.S3.UseVisualStyleBackColor = True
        Me.S3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S4
        '
        Me.S4.Location = New System.Drawing.Point(280, 148)
        Me.S4.Name = "S4"
        Me.S4.Size = New System.Drawing.Size(32, 24)
        Me.S4.TabIndex = 7
        Me.S4.Text = "/"
        Me.S4.UseVisualStyleBackColor = True
        Me.S4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S5
        '
        Me.S5.Location = New System.Drawing.Point(318, 148)
        Me.S5.Name = "S5"
        Me.S5.Size = New System.Drawing.Size(32, 24)
        Me.S5.TabIndex = 8
        Me.S5.Text = "("
        Me.S5.UseVisualStyleBackColor = True
        Me.S5.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S6
        '
        Me.S6.Location = New System.Drawing.Point(356, 148)
        Me.S6.Name = "S6"
        Me.S6.Size = New System.Drawing.Size(32, 24)
        Me.S6.TabIndex = 9
        Me.S6.Text = ")"
        Me.S6.UseVisualStyleBackColor = True
        Me.S6.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(166, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "可引用的项目（双击插入）："
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(166, 200)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(300, 86)
        Me.ListBox2.TabIndex = 11
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(391, 148)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(75, 24)
        Me.BtnClear.TabIndex = 12
        Me.BtnClear.Text = "清除公式"
        Me.BtnClear.UseVisualStyleBackColor = True
        Me.BtnClear.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(480, 12)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 13
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(480, 41)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 14
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm工资管理_工资公式
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(567, 300)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.LblItem)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.S1)
        Me.Controls.Add(Me.S2)
        Me.Controls.Add(Me.S3)
        Me.Controls.Add(Me.S4)
        Me.Controls.Add(Me.S5)
        Me.Controls.Add(Me.S6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm工资管理_工资公式"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "工资公式"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents LblItem As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents S1 As C1.Win.C1Input.C1Button
    Friend WithEvents S2 As C1.Win.C1Input.C1Button
    Friend WithEvents S3 As C1.Win.C1Input.C1Button
    Friend WithEvents S4 As C1.Win.C1Input.C1Button
    Friend WithEvents S5 As C1.Win.C1Input.C1Button
    Friend WithEvents S6 As C1.Win.C1Input.C1Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents BtnClear As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
