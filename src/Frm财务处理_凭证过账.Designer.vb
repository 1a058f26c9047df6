<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_凭证过账
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_凭证过账))
        Me.BtnPast = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lbl_Pro = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.指定日期 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.错误继续 = New System.Windows.Forms.RadioButton
        Me.错误停止 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.连续继续 = New System.Windows.Forms.RadioButton
        Me.连续停止 = New System.Windows.Forms.RadioButton
        Me.BtnPre = New C1.Win.C1Input.C1Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnPast
        '
        Me.BtnPast.Location = New System.Drawing.Point(291, 280)
        Me.BtnPast.Name = "BtnPast"
        Me.BtnPast.Size = New System.Drawing.Size(75, 23)
        Me.BtnPast.TabIndex = 0
        Me.BtnPast.Text = "下一步"
        Me.BtnPast.UseVisualStyleBackColor = True
        Me.BtnPast.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(379, 280)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(11, 238)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(296, 17)
        Me.ProgressBar1.TabIndex = 6
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(130, 260)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(6, 264)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(456, 1)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Label1"
        '
        'Lbl_Pro
        '
        Me.Lbl_Pro.AutoSize = True
        Me.Lbl_Pro.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Lbl_Pro.Location = New System.Drawing.Point(309, 240)
        Me.Lbl_Pro.Name = "Lbl_Pro"
        Me.Lbl_Pro.Size = New System.Drawing.Size(17, 12)
        Me.Lbl_Pro.TabIndex = 11
        Me.Lbl_Pro.Text = "0%"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 221)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "过账结果"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 17)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(308, 201)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.Lbl_Pro)
        Me.Panel2.Location = New System.Drawing.Point(130, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(337, 260)
        Me.Panel2.TabIndex = 13
        Me.Panel2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(130, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(337, 260)
        Me.Panel1.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox2.Size = New System.Drawing.Size(314, 237)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "过账参数"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.指定日期)
        Me.GroupBox5.Controls.Add(Me.RadioButton6)
        Me.GroupBox5.Controls.Add(Me.RadioButton5)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(5, 125)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.Size = New System.Drawing.Size(304, 104)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "凭证范围"
        '
        '指定日期
        '
        Me.指定日期.CustomFormat = "yyyy年MM月dd日"
        Me.指定日期.Enabled = False
        Me.指定日期.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.指定日期.Location = New System.Drawing.Point(146, 67)
        Me.指定日期.Name = "指定日期"
        Me.指定日期.ShowUpDown = True
        Me.指定日期.Size = New System.Drawing.Size(134, 21)
        Me.指定日期.TabIndex = 5
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(17, 69)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton6.TabIndex = 4
        Me.RadioButton6.Text = "指定日期前凭证"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(17, 32)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton5.TabIndex = 3
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "全部未过账凭证"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.错误继续)
        Me.GroupBox4.Controls.Add(Me.错误停止)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(5, 72)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Size = New System.Drawing.Size(304, 53)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "过账发生错误时"
        '
        '错误继续
        '
        Me.错误继续.AutoSize = True
        Me.错误继续.Checked = True
        Me.错误继续.Location = New System.Drawing.Point(181, 24)
        Me.错误继续.Name = "错误继续"
        Me.错误继续.Size = New System.Drawing.Size(71, 16)
        Me.错误继续.TabIndex = 3
        Me.错误继续.TabStop = True
        Me.错误继续.Text = "继续过账"
        Me.错误继续.UseVisualStyleBackColor = True
        '
        '错误停止
        '
        Me.错误停止.AutoSize = True
        Me.错误停止.Location = New System.Drawing.Point(53, 24)
        Me.错误停止.Name = "错误停止"
        Me.错误停止.Size = New System.Drawing.Size(71, 16)
        Me.错误停止.TabIndex = 2
        Me.错误停止.Text = "停止过账"
        Me.错误停止.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.连续继续)
        Me.GroupBox3.Controls.Add(Me.连续停止)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(5, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Size = New System.Drawing.Size(304, 53)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "凭证不连续时"
        '
        '连续继续
        '
        Me.连续继续.AutoSize = True
        Me.连续继续.Checked = True
        Me.连续继续.Location = New System.Drawing.Point(181, 24)
        Me.连续继续.Name = "连续继续"
        Me.连续继续.Size = New System.Drawing.Size(71, 16)
        Me.连续继续.TabIndex = 1
        Me.连续继续.TabStop = True
        Me.连续继续.Text = "继续过账"
        Me.连续继续.UseVisualStyleBackColor = True
        '
        '连续停止
        '
        Me.连续停止.AutoSize = True
        Me.连续停止.Location = New System.Drawing.Point(53, 24)
        Me.连续停止.Name = "连续停止"
        Me.连续停止.Size = New System.Drawing.Size(71, 16)
        Me.连续停止.TabIndex = 0
        Me.连续停止.Text = "停止过账"
        Me.连续停止.UseVisualStyleBackColor = True
        '
        'BtnPre
        '
        Me.BtnPre.Location = New System.Drawing.Point(203, 280)
        Me.BtnPre.Name = "BtnPre"
        Me.BtnPre.Size = New System.Drawing.Size(75, 23)
        Me.BtnPre.TabIndex = 15
        Me.BtnPre.Text = "上一步"
        Me.BtnPre.UseVisualStyleBackColor = True
        Me.BtnPre.Visible = False
        Me.BtnPre.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm凭证过账
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(468, 319)
        Me.Controls.Add(Me.BtnPre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnPast)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm凭证过账"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "凭证过账"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnPast As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Pro As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents 指定日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents 错误继续 As System.Windows.Forms.RadioButton
    Friend WithEvents 错误停止 As System.Windows.Forms.RadioButton
    Friend WithEvents 连续继续 As System.Windows.Forms.RadioButton
    Friend WithEvents 连续停止 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnPre As C1.Win.C1Input.C1Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
