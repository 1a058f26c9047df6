<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm公共_导入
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.文件名 = New System.Windows.Forms.TextBox
        Me.Btn浏览 = New C1.Win.C1Input.C1Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.工作表 = New System.Windows.Forms.ComboBox
        Me.Flex = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Cmb列名 = New System.Windows.Forms.ComboBox
        Me.全部 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.起始行 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.终止行 = New System.Windows.Forms.NumericUpDown
        Me.覆盖导入 = New System.Windows.Forms.CheckBox
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        CType(Me.Flex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.起始行, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.终止行, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "工作簿："
        '
        '文件名
        '
        Me.文件名.Location = New System.Drawing.Point(66, 12)
        Me.文件名.Name = "文件名"
        Me.文件名.ReadOnly = True
        Me.文件名.Size = New System.Drawing.Size(330, 21)
        Me.文件名.TabIndex = 1
        '
        'Btn浏览
        '
        Me.Btn浏览.Location = New System.Drawing.Point(402, 11)
        Me.Btn浏览.Name = "Btn浏览"
        Me.Btn浏览.Size = New System.Drawing.Size(75, 23)
        Me.Btn浏览.TabIndex = 2
        Me.Btn浏览.Text = "浏览..."
        Me.Btn浏览.UseVisualStyleBackColor = True
        Me.Btn浏览.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(492, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "工作表："
        '
        '工作表
        '
        Me.工作表.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.工作表.FormattingEnabled = True
        Me.工作表.Location = New System.Drawing.Point(546, 12)
        Me.工作表.Name = "工作表"
        Me.工作表.Size = New System.Drawing.Size(140, 20)
        Me.工作表.TabIndex = 4
        '
        'Flex
        '
        Me.Flex.AllowEditing = False
        Me.Flex.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Flex.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.Flex.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.Flex.Location = New System.Drawing.Point(12, 44)
        Me.Flex.Name = "Flex"
        Me.Flex.Rows.Count = 1
        Me.Flex.Rows.DefaultSize = 20
        Me.Flex.Size = New System.Drawing.Size(420, 320)
        Me.Flex.TabIndex = 5
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = "2,0,Columns:Name=表格列名,Width=120,Edit=False|Name=工作表列名,Width=120"
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Location = New System.Drawing.Point(442, 44)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.C1FlexGrid1.Size = New System.Drawing.Size(244, 320)
        Me.C1FlexGrid1.TabIndex = 6
        '
        'Cmb列名
        '
        Me.Cmb列名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb列名.FormattingEnabled = True
        Me.Cmb列名.Location = New System.Drawing.Point(560, 120)
        Me.Cmb列名.Name = "Cmb列名"
        Me.Cmb列名.Size = New System.Drawing.Size(110, 20)
        Me.Cmb列名.TabIndex = 7
        Me.Cmb列名.Visible = False
        '
        '全部
        '
        Me.全部.AutoSize = True
        Me.全部.Checked = True
        Me.全部.CheckState = System.Windows.Forms.CheckState.Checked
        Me.全部.Location = New System.Drawing.Point(14, 378)
        Me.全部.Name = "全部"
        Me.全部.Size = New System.Drawing.Size(72, 16)
        Me.全部.TabIndex = 8
        Me.全部.Text = "全部行"
        Me.全部.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(96, 380)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "起始行："
        '
        '起始行
        '
        Me.起始行.Enabled = False
        Me.起始行.Location = New System.Drawing.Point(150, 376)
        Me.起始行.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.起始行.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.起始行.Name = "起始行"
        Me.起始行.Size = New System.Drawing.Size(60, 21)
        Me.起始行.TabIndex = 10
        Me.起始行.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 380)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "终止行："
        '
        '终止行
        '
        Me.终止行.Enabled = False
        Me.终止行.Location = New System.Drawing.Point(276, 376)
        Me.终止行.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.终止行.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.终止行.Name = "终止行"
        Me.终止行.Size = New System.Drawing.Size(60, 21)
        Me.终止行.TabIndex = 12
        Me.终止行.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '覆盖导入
        '
        Me.覆盖导入.AutoSize = True
        Me.覆盖导入.Location = New System.Drawing.Point(352, 378)
        Me.覆盖导入.Name = "覆盖导入"
        Me.覆盖导入.Size = New System.Drawing.Size(72, 16)
        Me.覆盖导入.TabIndex = 13
        Me.覆盖导入.Text = "覆盖导入"
        Me.覆盖导入.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(520, 374)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 14
        Me.BtnOK.Text = "导入"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(611, 374)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 15
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm公共_导入
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(698, 410)
        Me.Controls.Add(Me.Cmb列名)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.文件名)
        Me.Controls.Add(Me.Btn浏览)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.工作表)
        Me.Controls.Add(Me.Flex)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.全部)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.起始行)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.终止行)
        Me.Controls.Add(Me.覆盖导入)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm公共_导入"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "导入"
        CType(Me.Flex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.起始行, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.终止行, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 文件名 As System.Windows.Forms.TextBox
    Friend WithEvents Btn浏览 As C1.Win.C1Input.C1Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 工作表 As System.Windows.Forms.ComboBox
    Friend WithEvents Flex As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Cmb列名 As System.Windows.Forms.ComboBox
    Friend WithEvents 全部 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 起始行 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 终止行 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 覆盖导入 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
