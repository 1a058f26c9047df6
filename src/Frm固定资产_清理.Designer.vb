<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm固定资产_清理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm固定资产_清理))
        Me.Label3 = New System.Windows.Forms.Label
        Me.资产编码 = New C1.Win.C1Input.C1TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.资产名称 = New C1.Win.C1Input.C1TextBox
        Me.变动日期 = New C1.Win.C1Input.C1DateEdit
        Me.LblDate = New System.Windows.Forms.Label
        Me.变动方式 = New C1.Win.C1Input.C1DropDownControl
        Me.LblStyle = New System.Windows.Forms.Label
        Me.清理费用 = New C1.Win.C1Input.C1TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.残值收入 = New C1.Win.C1Input.C1TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.摘要 = New C1.Win.C1Input.C1TextBox
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.清理费用对应科目 = New C1.Win.C1Input.C1DropDownControl
        Me.Label33 = New System.Windows.Forms.Label
        Me.残值收入对应科目 = New C1.Win.C1Input.C1DropDownControl
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.资产编码, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.资产名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.变动日期, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.变动方式, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.清理费用, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.残值收入, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.摘要, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.清理费用对应科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.残值收入对应科目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(25, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 30)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "资产编码："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '资产编码
        '
        Me.资产编码.AutoSize = False
        Me.资产编码.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.资产编码.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.资产编码.DisabledForeColor = System.Drawing.Color.Red
        Me.资产编码.Enabled = False
        Me.资产编码.ForeColor = System.Drawing.Color.Red
        Me.资产编码.Location = New System.Drawing.Point(95, 14)
        Me.资产编码.Name = "资产编码"
        Me.资产编码.ReadOnly = True
        Me.资产编码.Size = New System.Drawing.Size(101, 20)
        Me.资产编码.TabIndex = 249
        Me.资产编码.Tag = Nothing
        Me.资产编码.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.资产编码.Value = "0"
        Me.资产编码.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.资产编码.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(200, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 30)
        Me.Label23.TabIndex = 250
        Me.Label23.Text = "资产名称："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '资产名称
        '
        Me.资产名称.AutoSize = False
        Me.资产名称.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.资产名称.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.资产名称.DisabledForeColor = System.Drawing.Color.Red
        Me.资产名称.Enabled = False
        Me.资产名称.ForeColor = System.Drawing.Color.Red
        Me.资产名称.Location = New System.Drawing.Point(270, 14)
        Me.资产名称.Name = "资产名称"
        Me.资产名称.ReadOnly = True
        Me.资产名称.Size = New System.Drawing.Size(101, 20)
        Me.资产名称.TabIndex = 251
        Me.资产名称.Tag = Nothing
        Me.资产名称.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.资产名称.Value = ""
        Me.资产名称.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.资产名称.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        '变动日期
        '
        Me.变动日期.AutoSize = False
        Me.变动日期.BackColor = System.Drawing.SystemColors.Window
        Me.变动日期.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.变动日期.Calendar.AnnuallyBoldedDates = New Date(-1) {}
        Me.变动日期.Calendar.BoldedDates = New Date(-1) {}
        Me.变动日期.Calendar.ClearText = "清除"
        Me.变动日期.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.变动日期.Calendar.Margin = New System.Windows.Forms.Padding(0)
        Me.变动日期.Calendar.MonthlyBoldedDates = New Date(-1) {}
        Me.变动日期.Calendar.SelectedDate = New Date(2009, 9, 2, 0, 0, 0, 0)
        Me.变动日期.Calendar.ShowClearButton = False
        Me.变动日期.Calendar.TodayText = "今天"
        Me.变动日期.Calendar.VisualStyle = CType(2, C1.Win.C1Input.VisualStyle)
        Me.变动日期.DisplayFormat.FormatType = CType(16, C1.Win.C1Input.FormatTypeEnum)
        Me.变动日期.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.变动日期.EmptyAsNull = True
        Me.变动日期.FormatType = CType(16, C1.Win.C1Input.FormatTypeEnum)
        Me.变动日期.Location = New System.Drawing.Point(95, 51)
        Me.变动日期.Name = "变动日期"
        Me.变动日期.Size = New System.Drawing.Size(101, 20)
        Me.变动日期.TabIndex = 253
        Me.变动日期.Tag = Nothing
        Me.变动日期.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.变动日期.VisibleButtons = CType(2, C1.Win.C1Input.DropDownControlButtonFlags)
        Me.变动日期.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'LblDate
        '
        Me.LblDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblDate.Location = New System.Drawing.Point(25, 46)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.Size = New System.Drawing.Size(66, 30)
        Me.LblDate.TabIndex = 252
        Me.LblDate.Text = "清理日期："
        Me.LblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '变动方式
        '
        Me.变动方式.AutoSize = False
        Me.变动方式.BackColor = System.Drawing.SystemColors.Window
        Me.变动方式.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.变动方式.Location = New System.Drawing.Point(270, 51)
        Me.变动方式.Name = "变动方式"
        Me.变动方式.Size = New System.Drawing.Size(101, 20)
        Me.变动方式.TabIndex = 255
        Me.变动方式.Tag = Nothing
        Me.变动方式.TextDetached = True
        Me.变动方式.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.变动方式.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
        Me.变动方式.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'LblStyle
        '
        Me.LblStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblStyle.Location = New System.Drawing.Point(200, 46)
        Me.LblStyle.Name = "LblStyle"
        Me.LblStyle.Size = New System.Drawing.Size(66, 30)
        Me.LblStyle.TabIndex = 254
        Me.LblStyle.Text = "清理方式："
        Me.LblStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '清理费用
        '
        Me.清理费用.AutoSize = False
        Me.清理费用.BackColor = System.Drawing.SystemColors.Window
        Me.清理费用.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.清理费用.DataType = GetType(Double)
        Me.清理费用.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.清理费用.Location = New System.Drawing.Point(95, 88)
        Me.清理费用.Name = "清理费用"
        Me.清理费用.Size = New System.Drawing.Size(101, 20)
        Me.清理费用.TabIndex = 256
        Me.清理费用.Tag = Nothing
        Me.清理费用.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.清理费用.Value = 0
        Me.清理费用.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.清理费用.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label31.Location = New System.Drawing.Point(25, 83)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 30)
        Me.Label31.TabIndex = 257
        Me.Label31.Text = "清理费用："
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '残值收入
        '
        Me.残值收入.AutoSize = False
        Me.残值收入.BackColor = System.Drawing.SystemColors.Window
        Me.残值收入.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.残值收入.DataType = GetType(Double)
        Me.残值收入.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.残值收入.Location = New System.Drawing.Point(270, 88)
        Me.残值收入.Name = "残值收入"
        Me.残值收入.Size = New System.Drawing.Size(101, 20)
        Me.残值收入.TabIndex = 258
        Me.残值收入.Tag = Nothing
        Me.残值收入.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.残值收入.Value = 0
        Me.残值收入.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.残值收入.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(200, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 30)
        Me.Label17.TabIndex = 259
        Me.Label17.Text = "残值收入："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(25, 194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 30)
        Me.Label1.TabIndex = 260
        Me.Label1.Text = "摘　　要："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '摘要
        '
        Me.摘要.AutoSize = False
        Me.摘要.BackColor = System.Drawing.SystemColors.Window
        Me.摘要.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.摘要.Location = New System.Drawing.Point(95, 199)
        Me.摘要.Name = "摘要"
        Me.摘要.Size = New System.Drawing.Size(276, 20)
        Me.摘要.TabIndex = 261
        Me.摘要.Tag = Nothing
        Me.摘要.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.摘要.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(285, 229)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 263
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(193, 229)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 262
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        '清理费用对应科目
        '
        Me.清理费用对应科目.AutoSize = False
        Me.清理费用对应科目.BackColor = System.Drawing.SystemColors.Window
        Me.清理费用对应科目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.清理费用对应科目.Location = New System.Drawing.Point(95, 125)
        Me.清理费用对应科目.Name = "清理费用对应科目"
        Me.清理费用对应科目.Size = New System.Drawing.Size(276, 20)
        Me.清理费用对应科目.TabIndex = 265
        Me.清理费用对应科目.Tag = Nothing
        Me.清理费用对应科目.TextDetached = True
        Me.清理费用对应科目.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.清理费用对应科目.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
        Me.清理费用对应科目.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label33.Location = New System.Drawing.Point(25, 120)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 30)
        Me.Label33.TabIndex = 264
        Me.Label33.Text = "清理费用对应科目："
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '残值收入对应科目
        '
        Me.残值收入对应科目.AutoSize = False
        Me.残值收入对应科目.BackColor = System.Drawing.SystemColors.Window
        Me.残值收入对应科目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.残值收入对应科目.Location = New System.Drawing.Point(95, 162)
        Me.残值收入对应科目.Name = "残值收入对应科目"
        Me.残值收入对应科目.Size = New System.Drawing.Size(276, 20)
        Me.残值收入对应科目.TabIndex = 267
        Me.残值收入对应科目.Tag = Nothing
        Me.残值收入对应科目.TextDetached = True
        Me.残值收入对应科目.VerticalAlign = CType(1, C1.Win.C1Input.VerticalAlignEnum)
        Me.残值收入对应科目.VisibleButtons = CType(4, C1.Win.C1Input.DropDownControlButtonFlags)
        Me.残值收入对应科目.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(25, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 30)
        Me.Label2.TabIndex = 266
        Me.Label2.Text = "残值收入对应科目："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm固定资产_清理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(396, 264)
        Me.Controls.Add(Me.残值收入对应科目)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.清理费用对应科目)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.摘要)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.清理费用)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.残值收入)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.变动方式)
        Me.Controls.Add(Me.LblStyle)
        Me.Controls.Add(Me.变动日期)
        Me.Controls.Add(Me.LblDate)
        Me.Controls.Add(Me.资产名称)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.资产编码)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm固定资产清理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm固定资产清理"
        CType(Me.资产编码, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.资产名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.变动日期, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.变动方式, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.清理费用, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.残值收入, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.摘要, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.清理费用对应科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.残值收入对应科目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 资产编码 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents 资产名称 As C1.Win.C1Input.C1TextBox
    Friend WithEvents 变动日期 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LblDate As System.Windows.Forms.Label
    Friend WithEvents 变动方式 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents LblStyle As System.Windows.Forms.Label
    Friend WithEvents 清理费用 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents 残值收入 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 摘要 As C1.Win.C1Input.C1TextBox
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 清理费用对应科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents 残值收入对应科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
