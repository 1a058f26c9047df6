<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm固定资产_资产类别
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm固定资产_资产类别))
        Me.计量单位 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.项目名称 = New C1.Win.C1Input.C1TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.预计使用期数 = New C1.Win.C1Input.C1NumericEdit()
        Me.Lbl预计使用期数 = New System.Windows.Forms.Label()
        Me.累计折旧科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.折旧方法 = New C1.Win.C1Input.C1DropDownControl()
        Me.固定资产科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.卡片编码前缀 = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.卡片编码位数 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.卡片编码示例 = New System.Windows.Forms.Label()
        CType(Me.计量单位, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.项目名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.预计使用期数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.累计折旧科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.折旧方法, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.固定资产科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.卡片编码前缀, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.卡片编码位数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '计量单位
        '
        CType(Me.计量单位, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.计量单位, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.计量单位, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.计量单位.Location = New System.Drawing.Point(339, 13)
        Me.计量单位.Name = "计量单位"
        Me.计量单位.Size = New System.Drawing.Size(141, 31)
        Me.计量单位.TabIndex = 27
        Me.计量单位.Tag = Nothing
        CType(Me.计量单位, C1.Win.C1Input.C1TextBox).TextDetached = True
        CType(Me.计量单位, C1.Win.C1Input.C1TextBox).VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.计量单位.VisibleButtons = CType(C1.Win.C1Input.DropDownControlButtonFlags.Modal, C1.Win.C1Input.DropDownControlButtonFlags)
        CType(Me.计量单位, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(249, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(90, 31)
        Me.Label28.TabIndex = 26
        Me.Label28.Text = "计量单位："
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '项目名称
        '
        CType(Me.项目名称, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.项目名称, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.项目名称, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.项目名称.Location = New System.Drawing.Point(108, 13)
        Me.项目名称.Name = "项目名称"
        Me.项目名称.Size = New System.Drawing.Size(141, 31)
        Me.项目名称.TabIndex = 25
        Me.项目名称.Tag = Nothing
        Me.项目名称.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        CType(Me.项目名称, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(11, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 31)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "类别名称："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '预计使用期数
        '
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).EmptyAsNull = True
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.预计使用期数.Location = New System.Drawing.Point(339, 59)
        Me.预计使用期数.Name = "预计使用期数"
        Me.预计使用期数.Size = New System.Drawing.Size(141, 31)
        Me.预计使用期数.TabIndex = 31
        Me.预计使用期数.Tag = Nothing
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.预计使用期数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.预计使用期数.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        CType(Me.预计使用期数, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Lbl预计使用期数
        '
        Me.Lbl预计使用期数.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lbl预计使用期数.Location = New System.Drawing.Point(249, 59)
        Me.Lbl预计使用期数.Name = "Lbl预计使用期数"
        Me.Lbl预计使用期数.Size = New System.Drawing.Size(90, 31)
        Me.Lbl预计使用期数.TabIndex = 30
        Me.Lbl预计使用期数.Text = "预计使用期数："
        Me.Lbl预计使用期数.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '累计折旧科目
        '
        CType(Me.累计折旧科目, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.累计折旧科目, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.累计折旧科目, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.累计折旧科目.Location = New System.Drawing.Point(109, 197)
        Me.累计折旧科目.Name = "累计折旧科目"
        Me.累计折旧科目.Size = New System.Drawing.Size(371, 31)
        Me.累计折旧科目.TabIndex = 39
        Me.累计折旧科目.Tag = Nothing
        CType(Me.累计折旧科目, C1.Win.C1Input.C1TextBox).TextDetached = True
        CType(Me.累计折旧科目, C1.Win.C1Input.C1TextBox).VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.累计折旧科目.VisibleButtons = CType(C1.Win.C1Input.DropDownControlButtonFlags.Modal, C1.Win.C1Input.DropDownControlButtonFlags)
        CType(Me.累计折旧科目, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label35.Location = New System.Drawing.Point(11, 197)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 31)
        Me.Label35.TabIndex = 38
        Me.Label35.Text = "累计折旧科目："
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '折旧方法
        '
        CType(Me.折旧方法, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.折旧方法, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.折旧方法, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.折旧方法.Location = New System.Drawing.Point(108, 59)
        Me.折旧方法.Name = "折旧方法"
        Me.折旧方法.Size = New System.Drawing.Size(141, 31)
        Me.折旧方法.TabIndex = 41
        Me.折旧方法.Tag = Nothing
        CType(Me.折旧方法, C1.Win.C1Input.C1TextBox).TextDetached = True
        CType(Me.折旧方法, C1.Win.C1Input.C1TextBox).VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.折旧方法.VisibleButtons = CType(C1.Win.C1Input.DropDownControlButtonFlags.Modal, C1.Win.C1Input.DropDownControlButtonFlags)
        CType(Me.折旧方法, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        '固定资产科目
        '
        CType(Me.固定资产科目, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.固定资产科目, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.固定资产科目, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.固定资产科目.Location = New System.Drawing.Point(108, 151)
        Me.固定资产科目.Name = "固定资产科目"
        Me.固定资产科目.Size = New System.Drawing.Size(372, 31)
        Me.固定资产科目.TabIndex = 37
        Me.固定资产科目.Tag = Nothing
        CType(Me.固定资产科目, C1.Win.C1Input.C1TextBox).TextDetached = True
        CType(Me.固定资产科目, C1.Win.C1Input.C1TextBox).VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.固定资产科目.VisibleButtons = CType(C1.Win.C1Input.DropDownControlButtonFlags.Modal, C1.Win.C1Input.DropDownControlButtonFlags)
        CType(Me.固定资产科目, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(11, 59)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 31)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "折旧方法："
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label33.Location = New System.Drawing.Point(11, 151)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 31)
        Me.Label33.TabIndex = 36
        Me.Label33.Text = "固定资产科目："
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '卡片编码前缀
        '
        Me.卡片编码前缀.AutoSize = False
        Me.卡片编码前缀.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.卡片编码前缀.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.卡片编码前缀.ForeColor = System.Drawing.SystemColors.WindowText
        Me.卡片编码前缀.Location = New System.Drawing.Point(108, 105)
        Me.卡片编码前缀.Name = "卡片编码前缀"
        Me.卡片编码前缀.Size = New System.Drawing.Size(141, 31)
        Me.卡片编码前缀.TabIndex = 43
        Me.卡片编码前缀.Tag = Nothing
        Me.卡片编码前缀.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.卡片编码前缀.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(11, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 31)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "卡片编码前缀："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(405, 247)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 45
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(315, 247)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 44
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(249, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 31)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "卡片编码位数："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '卡片编码位数
        '
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).AutoSize = False
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).EmptyAsNull = True
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.WindowText
        Me.卡片编码位数.Location = New System.Drawing.Point(339, 105)
        Me.卡片编码位数.Name = "卡片编码位数"
        Me.卡片编码位数.Size = New System.Drawing.Size(141, 31)
        Me.卡片编码位数.TabIndex = 47
        Me.卡片编码位数.Tag = Nothing
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.卡片编码位数.Value = New Decimal(New Integer() {10, 0, 0, 0})
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Center
        Me.卡片编码位数.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        CType(Me.卡片编码位数, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(11, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 31)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "卡片编码示例："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '卡片编码示例
        '
        Me.卡片编码示例.ForeColor = System.Drawing.Color.Red
        Me.卡片编码示例.Location = New System.Drawing.Point(107, 243)
        Me.卡片编码示例.Name = "卡片编码示例"
        Me.卡片编码示例.Size = New System.Drawing.Size(204, 31)
        Me.卡片编码示例.TabIndex = 49
        Me.卡片编码示例.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm固定资产_资产类别
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(491, 292)
        Me.Controls.Add(Me.卡片编码示例)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.卡片编码位数)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.卡片编码前缀)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.累计折旧科目)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.折旧方法)
        Me.Controls.Add(Me.固定资产科目)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.预计使用期数)
        Me.Controls.Add(Me.Lbl预计使用期数)
        Me.Controls.Add(Me.计量单位)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.项目名称)
        Me.Controls.Add(Me.Label23)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm固定资产_资产类别"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "资产类别"
        CType(Me.计量单位, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.项目名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.预计使用期数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.累计折旧科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.折旧方法, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.固定资产科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.卡片编码前缀, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.卡片编码位数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 计量单位 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents 项目名称 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents 预计使用期数 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Lbl预计使用期数 As System.Windows.Forms.Label
    Friend WithEvents 累计折旧科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents 折旧方法 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 固定资产科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents 卡片编码前缀 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 卡片编码位数 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 卡片编码示例 As System.Windows.Forms.Label
End Class
