<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1DropDownControl1 = New C1.Win.C1Input.C1DropDownControl()
        Me.用户名称 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.确定 = New System.Windows.Forms.Button()
        Me.取消 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "账　　套："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "用户名称："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "密　　码："
        '
        'C1DropDownControl1
        '
        Me.C1DropDownControl1.Location = New System.Drawing.Point(104, 23)
        Me.C1DropDownControl1.Name = "C1DropDownControl1"
        Me.C1DropDownControl1.Size = New System.Drawing.Size(260, 23)
        Me.C1DropDownControl1.TabIndex = 0
        Me.C1DropDownControl1.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        '
        '用户名称
        '
        Me.用户名称.Location = New System.Drawing.Point(104, 59)
        Me.用户名称.Name = "用户名称"
        Me.用户名称.Size = New System.Drawing.Size(260, 23)
        Me.用户名称.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(104, 95)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(260, 23)
        Me.TextBox1.TabIndex = 2
        '
        '确定
        '
        Me.确定.Location = New System.Drawing.Point(184, 138)
        Me.确定.Name = "确定"
        Me.确定.Size = New System.Drawing.Size(80, 28)
        Me.确定.TabIndex = 3
        Me.确定.Text = "确定"
        '
        '取消
        '
        Me.取消.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.取消.Location = New System.Drawing.Point(284, 138)
        Me.取消.Name = "取消"
        Me.取消.Size = New System.Drawing.Size(80, 28)
        Me.取消.TabIndex = 4
        Me.取消.Text = "取消"
        '
        'FrmLogin
        '
        Me.AcceptButton = Me.确定
        Me.CancelButton = Me.取消
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 186)
        Me.Controls.Add(Me.取消)
        Me.Controls.Add(Me.确定)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.用户名称)
        Me.Controls.Add(Me.C1DropDownControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1DropDownControl1 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 用户名称 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents 确定 As System.Windows.Forms.Button
    Friend WithEvents 取消 As System.Windows.Forms.Button
End Class
