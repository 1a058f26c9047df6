<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm系统管理_用户管理_子项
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
        Me.lblusername = New System.Windows.Forms.Label
        Me.Txtname = New System.Windows.Forms.TextBox
        Me.Label新密码 = New System.Windows.Forms.Label
        Me.Txt新密码 = New System.Windows.Forms.TextBox
        Me.Label确认密码 = New System.Windows.Forms.Label
        Me.Txt确认密码 = New System.Windows.Forms.TextBox
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.SuspendLayout()
        '
        'lblusername
        '
        Me.lblusername.AutoSize = True
        Me.lblusername.Location = New System.Drawing.Point(20, 23)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Size = New System.Drawing.Size(65, 12)
        Me.lblusername.TabIndex = 0
        Me.lblusername.Text = "用户名称："
        '
        'Txtname
        '
        Me.Txtname.Location = New System.Drawing.Point(100, 19)
        Me.Txtname.MaxLength = 50
        Me.Txtname.Name = "Txtname"
        Me.Txtname.Size = New System.Drawing.Size(180, 21)
        Me.Txtname.TabIndex = 1
        '
        'Label新密码
        '
        Me.Label新密码.AutoSize = True
        Me.Label新密码.Location = New System.Drawing.Point(20, 53)
        Me.Label新密码.Name = "Label新密码"
        Me.Label新密码.Size = New System.Drawing.Size(65, 12)
        Me.Label新密码.TabIndex = 2
        Me.Label新密码.Text = "新 密 码："
        '
        'Txt新密码
        '
        Me.Txt新密码.Location = New System.Drawing.Point(100, 49)
        Me.Txt新密码.MaxLength = 50
        Me.Txt新密码.Name = "Txt新密码"
        Me.Txt新密码.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt新密码.Size = New System.Drawing.Size(180, 21)
        Me.Txt新密码.TabIndex = 3
        '
        'Label确认密码
        '
        Me.Label确认密码.AutoSize = True
        Me.Label确认密码.Location = New System.Drawing.Point(20, 83)
        Me.Label确认密码.Name = "Label确认密码"
        Me.Label确认密码.Size = New System.Drawing.Size(65, 12)
        Me.Label确认密码.TabIndex = 4
        Me.Label确认密码.Text = "确认密码："
        '
        'Txt确认密码
        '
        Me.Txt确认密码.Location = New System.Drawing.Point(100, 79)
        Me.Txt确认密码.MaxLength = 50
        Me.Txt确认密码.Name = "Txt确认密码"
        Me.Txt确认密码.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt确认密码.Size = New System.Drawing.Size(180, 21)
        Me.Txt确认密码.TabIndex = 5
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.Location = New System.Drawing.Point(124, 120)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(205, 120)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm系统管理_用户管理_子项
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(300, 155)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Txt确认密码)
        Me.Controls.Add(Me.Label确认密码)
        Me.Controls.Add(Me.Txt新密码)
        Me.Controls.Add(Me.Label新密码)
        Me.Controls.Add(Me.Txtname)
        Me.Controls.Add(Me.lblusername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm系统管理_用户管理_子项"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新增用户"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents Txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label新密码 As System.Windows.Forms.Label
    Friend WithEvents Txt新密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label确认密码 As System.Windows.Forms.Label
    Friend WithEvents Txt确认密码 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
