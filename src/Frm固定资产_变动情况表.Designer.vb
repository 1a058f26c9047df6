<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm固定资产_变动情况表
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm固定资产_变动情况表))
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.包括本期已清理的卡片 = New System.Windows.Forms.CheckBox
        Me.LblItem = New System.Windows.Forms.Label
        Me.期间 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.汇总项目 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(231, 75)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 58
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(231, 35)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 57
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '包括本期已清理的卡片
        '
        Me.包括本期已清理的卡片.AutoSize = True
        Me.包括本期已清理的卡片.Location = New System.Drawing.Point(71, 102)
        Me.包括本期已清理的卡片.Name = "包括本期已清理的卡片"
        Me.包括本期已清理的卡片.Size = New System.Drawing.Size(144, 16)
        Me.包括本期已清理的卡片.TabIndex = 56
        Me.包括本期已清理的卡片.Text = "包括本期已清理的卡片"
        Me.包括本期已清理的卡片.UseVisualStyleBackColor = True
        '
        'LblItem
        '
        Me.LblItem.AutoSize = True
        Me.LblItem.Location = New System.Drawing.Point(24, 80)
        Me.LblItem.Name = "LblItem"
        Me.LblItem.Size = New System.Drawing.Size(65, 12)
        Me.LblItem.TabIndex = 54
        Me.LblItem.Text = "汇总项目："
        '
        '期间
        '
        Me.期间.CustomFormat = "yyyy年MM月"
        Me.期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.期间.Location = New System.Drawing.Point(88, 36)
        Me.期间.Name = "期间"
        Me.期间.ShowUpDown = True
        Me.期间.Size = New System.Drawing.Size(111, 21)
        Me.期间.TabIndex = 53
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "会计期间："
        '
        '汇总项目
        '
        Me.汇总项目.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.汇总项目.FormattingEnabled = True
        Me.汇总项目.Items.AddRange(New Object() {"资产类别", "使用部门", "经济用途", "存放地点", "变动方式", "使用状态"})
        Me.汇总项目.Location = New System.Drawing.Point(88, 76)
        Me.汇总项目.Name = "汇总项目"
        Me.汇总项目.Size = New System.Drawing.Size(111, 20)
        Me.汇总项目.TabIndex = 59
        '
        'Frm固定资产变动情况表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(329, 132)
        Me.Controls.Add(Me.汇总项目)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.包括本期已清理的卡片)
        Me.Controls.Add(Me.LblItem)
        Me.Controls.Add(Me.期间)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm固定资产变动情况表"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm固定资产变动情况表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 包括本期已清理的卡片 As System.Windows.Forms.CheckBox
    Friend WithEvents LblItem As System.Windows.Forms.Label
    Friend WithEvents 期间 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 汇总项目 As System.Windows.Forms.ComboBox
End Class
