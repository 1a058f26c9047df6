<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_套打设置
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_套打设置))
        Me.PageCount = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.行总高度 = New System.Windows.Forms.Label
        Me.LblHeight = New System.Windows.Forms.Label
        Me.ItemCount = New System.Windows.Forms.NumericUpDown
        Me.LineHeight = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.列总宽度 = New System.Windows.Forms.Label
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.LblWidth = New System.Windows.Forms.Label
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.打印分隔线 = New System.Windows.Forms.CheckBox
        CType(Me.PageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ItemCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PageCount
        '
        Me.PageCount.Location = New System.Drawing.Point(296, 209)
        Me.PageCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PageCount.Name = "PageCount"
        Me.PageCount.Size = New System.Drawing.Size(53, 21)
        Me.PageCount.TabIndex = 13
        Me.PageCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(209, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "每页凭证张数："
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.行总高度)
        Me.GroupBox5.Controls.Add(Me.LblHeight)
        Me.GroupBox5.Controls.Add(Me.ItemCount)
        Me.GroupBox5.Controls.Add(Me.LineHeight)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 108)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(358, 95)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "行属性(毫米)"
        '
        '行总高度
        '
        Me.行总高度.ForeColor = System.Drawing.SystemColors.Highlight
        Me.行总高度.Location = New System.Drawing.Point(278, 69)
        Me.行总高度.Name = "行总高度"
        Me.行总高度.Size = New System.Drawing.Size(68, 23)
        Me.行总高度.TabIndex = 10
        Me.行总高度.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblHeight
        '
        Me.LblHeight.Location = New System.Drawing.Point(204, 69)
        Me.LblHeight.Name = "LblHeight"
        Me.LblHeight.Size = New System.Drawing.Size(68, 23)
        Me.LblHeight.TabIndex = 9
        Me.LblHeight.Text = "行总高度："
        Me.LblHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemCount
        '
        Me.ItemCount.Location = New System.Drawing.Point(182, 46)
        Me.ItemCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ItemCount.Name = "ItemCount"
        Me.ItemCount.Size = New System.Drawing.Size(53, 21)
        Me.ItemCount.TabIndex = 8
        Me.ItemCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LineHeight
        '
        Me.LineHeight.Location = New System.Drawing.Point(182, 19)
        Me.LineHeight.Name = "LineHeight"
        Me.LineHeight.Size = New System.Drawing.Size(53, 21)
        Me.LineHeight.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "每张凭证打印条目数："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "行高："
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.列总宽度)
        Me.GroupBox4.Controls.Add(Me.C1FlexGrid1)
        Me.GroupBox4.Controls.Add(Me.LblWidth)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(358, 95)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "列属性(毫米)"
        '
        '列总宽度
        '
        Me.列总宽度.ForeColor = System.Drawing.SystemColors.Highlight
        Me.列总宽度.Location = New System.Drawing.Point(278, 67)
        Me.列总宽度.Name = "列总宽度"
        Me.列总宽度.Size = New System.Drawing.Size(68, 23)
        Me.列总宽度.TabIndex = 3
        Me.列总宽度.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.C1FlexGrid1.Location = New System.Drawing.Point(9, 16)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 2
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 23
        Me.C1FlexGrid1.Rows.MinSize = 23
        Me.C1FlexGrid1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.C1FlexGrid1.Size = New System.Drawing.Size(341, 48)
        Me.C1FlexGrid1.TabIndex = 2
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'LblWidth
        '
        Me.LblWidth.Location = New System.Drawing.Point(204, 67)
        Me.LblWidth.Name = "LblWidth"
        Me.LblWidth.Size = New System.Drawing.Size(68, 23)
        Me.LblWidth.TabIndex = 1
        Me.LblWidth.Text = "列总宽度："
        Me.LblWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(285, 248)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 15
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(192, 248)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 14
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '打印分隔线
        '
        Me.打印分隔线.AutoSize = True
        Me.打印分隔线.Checked = True
        Me.打印分隔线.CheckState = System.Windows.Forms.CheckState.Checked
        Me.打印分隔线.Location = New System.Drawing.Point(16, 211)
        Me.打印分隔线.Name = "打印分隔线"
        Me.打印分隔线.Size = New System.Drawing.Size(84, 16)
        Me.打印分隔线.TabIndex = 16
        Me.打印分隔线.Text = "打印分隔线"
        Me.打印分隔线.UseVisualStyleBackColor = True
        '
        'Frm套打设置
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(372, 280)
        Me.Controls.Add(Me.打印分隔线)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.PageCount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm套打设置"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "套打设置"
        CType(Me.PageCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.ItemCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PageCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LblHeight As System.Windows.Forms.Label
    Friend WithEvents ItemCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents LineHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblWidth As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents 行总高度 As System.Windows.Forms.Label
    Friend WithEvents 列总宽度 As System.Windows.Forms.Label
    Friend WithEvents 打印分隔线 As System.Windows.Forms.CheckBox
End Class
