<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_凭证过滤
    Inherits C1.Win.C1Ribbon.C1RibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_凭证过滤))
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.BtnAllClear = New C1.Win.C1Input.C1Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Planname = New System.Windows.Forms.ComboBox()
        Me.删除方案 = New C1.Win.C1Input.C1Button()
        Me.保存方案 = New C1.Win.C1Input.C1Button()
        Me.审核 = New System.Windows.Forms.GroupBox()
        Me.r21 = New System.Windows.Forms.RadioButton()
        Me.r22 = New System.Windows.Forms.RadioButton()
        Me.r23 = New System.Windows.Forms.RadioButton()
        Me.过账 = New System.Windows.Forms.GroupBox()
        Me.r11 = New System.Windows.Forms.RadioButton()
        Me.r13 = New System.Windows.Forms.RadioButton()
        Me.r12 = New System.Windows.Forms.RadioButton()
        Me.BoxFilter = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.审核.SuspendLayout()
        Me.过账.SuspendLayout()
        Me.BoxFilter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        CType(Me.BtnCancel, System.Windows.Forms.Button).DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(534, 96)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 47
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(534, 54)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 46
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAllClear
        '
        Me.BtnAllClear.Location = New System.Drawing.Point(534, 216)
        Me.BtnAllClear.Name = "BtnAllClear"
        Me.BtnAllClear.Size = New System.Drawing.Size(75, 23)
        Me.BtnAllClear.TabIndex = 45
        Me.BtnAllClear.Text = "全部清除"
        Me.BtnAllClear.UseVisualStyleBackColor = True
        Me.BtnAllClear.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "过滤方案："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Planname
        '
        Me.Planname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Planname.FormattingEnabled = True
        Me.Planname.Location = New System.Drawing.Point(97, 11)
        Me.Planname.Name = "Planname"
        Me.Planname.Size = New System.Drawing.Size(230, 20)
        Me.Planname.TabIndex = 43
        '
        '删除方案
        '
        Me.删除方案.Location = New System.Drawing.Point(415, 9)
        Me.删除方案.Name = "删除方案"
        Me.删除方案.Size = New System.Drawing.Size(75, 23)
        Me.删除方案.TabIndex = 51
        Me.删除方案.Text = "删除方案"
        Me.删除方案.UseVisualStyleBackColor = True
        Me.删除方案.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '保存方案
        '
        Me.保存方案.Location = New System.Drawing.Point(334, 9)
        Me.保存方案.Name = "保存方案"
        Me.保存方案.Size = New System.Drawing.Size(75, 23)
        Me.保存方案.TabIndex = 50
        Me.保存方案.Text = "保存方案"
        Me.保存方案.UseVisualStyleBackColor = True
        Me.保存方案.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '审核
        '
        Me.审核.Controls.Add(Me.r21)
        Me.审核.Controls.Add(Me.r22)
        Me.审核.Controls.Add(Me.r23)
        Me.审核.Location = New System.Drawing.Point(263, 245)
        Me.审核.Name = "审核"
        Me.审核.Size = New System.Drawing.Size(239, 51)
        Me.审核.TabIndex = 53
        Me.审核.TabStop = False
        Me.审核.Text = "审核"
        '
        'r21
        '
        Me.r21.AutoSize = True
        Me.r21.Checked = True
        Me.r21.Location = New System.Drawing.Point(28, 20)
        Me.r21.Name = "r21"
        Me.r21.Size = New System.Drawing.Size(59, 16)
        Me.r21.TabIndex = 0
        Me.r21.TabStop = True
        Me.r21.Text = "未审核"
        Me.r21.UseVisualStyleBackColor = True
        '
        'r22
        '
        Me.r22.AutoSize = True
        Me.r22.Location = New System.Drawing.Point(96, 20)
        Me.r22.Name = "r22"
        Me.r22.Size = New System.Drawing.Size(59, 16)
        Me.r22.TabIndex = 1
        Me.r22.Text = "已审核"
        Me.r22.UseVisualStyleBackColor = True
        '
        'r23
        '
        Me.r23.AutoSize = True
        Me.r23.Location = New System.Drawing.Point(164, 20)
        Me.r23.Name = "r23"
        Me.r23.Size = New System.Drawing.Size(47, 16)
        Me.r23.TabIndex = 2
        Me.r23.Text = "全部"
        Me.r23.UseVisualStyleBackColor = True
        '
        '过账
        '
        Me.过账.Controls.Add(Me.r11)
        Me.过账.Controls.Add(Me.r13)
        Me.过账.Controls.Add(Me.r12)
        Me.过账.Location = New System.Drawing.Point(23, 245)
        Me.过账.Name = "过账"
        Me.过账.Size = New System.Drawing.Size(239, 51)
        Me.过账.TabIndex = 52
        Me.过账.TabStop = False
        Me.过账.Text = "过账"
        '
        'r11
        '
        Me.r11.AutoSize = True
        Me.r11.Checked = True
        Me.r11.Location = New System.Drawing.Point(25, 20)
        Me.r11.Name = "r11"
        Me.r11.Size = New System.Drawing.Size(59, 16)
        Me.r11.TabIndex = 0
        Me.r11.TabStop = True
        Me.r11.Text = "未过账"
        Me.r11.UseVisualStyleBackColor = True
        '
        'r13
        '
        Me.r13.AutoSize = True
        Me.r13.Location = New System.Drawing.Point(167, 20)
        Me.r13.Name = "r13"
        Me.r13.Size = New System.Drawing.Size(47, 16)
        Me.r13.TabIndex = 2
        Me.r13.Text = "全部"
        Me.r13.UseVisualStyleBackColor = True
        '
        'r12
        '
        Me.r12.AutoSize = True
        Me.r12.Location = New System.Drawing.Point(96, 20)
        Me.r12.Name = "r12"
        Me.r12.Size = New System.Drawing.Size(59, 16)
        Me.r12.TabIndex = 1
        Me.r12.Text = "已过账"
        Me.r12.UseVisualStyleBackColor = True
        '
        'BoxFilter
        '
        Me.BoxFilter.Controls.Add(Me.Panel1)
        Me.BoxFilter.Controls.Add(Me.Label4)
        Me.BoxFilter.Controls.Add(Me.Label3)
        Me.BoxFilter.Controls.Add(Me.Label2)
        Me.BoxFilter.Location = New System.Drawing.Point(23, 38)
        Me.BoxFilter.Name = "BoxFilter"
        Me.BoxFilter.Size = New System.Drawing.Size(479, 202)
        Me.BoxFilter.TabIndex = 54
        Me.BoxFilter.TabStop = False
        Me.BoxFilter.Text = "过滤条件"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 163)
        Me.Panel1.TabIndex = 26
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(456, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(343, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "比较值："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(209, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "比较关系："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(110, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "内容："
        '
        'Frm财务处理_凭证过滤
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(621, 309)
        Me.Controls.Add(Me.BoxFilter)
        Me.Controls.Add(Me.审核)
        Me.Controls.Add(Me.过账)
        Me.Controls.Add(Me.删除方案)
        Me.Controls.Add(Me.保存方案)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnAllClear)
        Me.Controls.Add(Me.Planname)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm凭证过滤"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm过滤"
        Me.审核.ResumeLayout(False)
        Me.审核.PerformLayout()
        Me.过账.ResumeLayout(False)
        Me.过账.PerformLayout()
        Me.BoxFilter.ResumeLayout(False)
        Me.BoxFilter.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAllClear As C1.Win.C1Input.C1Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Planname As System.Windows.Forms.ComboBox
    Friend WithEvents 删除方案 As C1.Win.C1Input.C1Button
    Friend WithEvents 保存方案 As C1.Win.C1Input.C1Button
    Friend WithEvents 审核 As System.Windows.Forms.GroupBox
    Friend WithEvents r21 As System.Windows.Forms.RadioButton
    Friend WithEvents r22 As System.Windows.Forms.RadioButton
    Friend WithEvents r23 As System.Windows.Forms.RadioButton
    Friend WithEvents 过账 As System.Windows.Forms.GroupBox
    Friend WithEvents r11 As System.Windows.Forms.RadioButton
    Friend WithEvents r13 As System.Windows.Forms.RadioButton
    Friend WithEvents r12 As System.Windows.Forms.RadioButton
    Friend WithEvents BoxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
