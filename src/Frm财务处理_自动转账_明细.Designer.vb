<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_自动转账_明细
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm财务处理_自动转账_明细))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.名称 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.凭证字 = New System.Windows.Forms.ComboBox()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnDelRow = New C1.Win.C1Input.C1Button()
        Me.BtnInsertRow = New C1.Win.C1Input.C1Button()
        Me.BtnAddRow = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.下移 = New C1.Win.C1Input.C1Button()
        Me.上移 = New C1.Win.C1Input.C1Button()
        Me.科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.取数公式 = New C1.Win.C1Input.C1DropDownControl()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.取数公式, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "名称："
        '
        '名称
        '
        Me.名称.Location = New System.Drawing.Point(58, 15)
        Me.名称.Name = "名称"
        Me.名称.Size = New System.Drawing.Size(223, 21)
        Me.名称.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(286, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "凭证字："
        '
        '凭证字
        '
        Me.凭证字.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.凭证字.FormattingEnabled = True
        Me.凭证字.Location = New System.Drawing.Point(344, 15)
        Me.凭证字.Name = "凭证字"
        Me.凭证字.Size = New System.Drawing.Size(63, 20)
        Me.凭证字.TabIndex = 4
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.C1FlexGrid1.Location = New System.Drawing.Point(12, 53)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 20
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(396, 227)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 111
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(433, 152)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 116
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDelRow
        '
        Me.BtnDelRow.Location = New System.Drawing.Point(433, 86)
        Me.BtnDelRow.Name = "BtnDelRow"
        Me.BtnDelRow.Size = New System.Drawing.Size(75, 23)
        Me.BtnDelRow.TabIndex = 115
        Me.BtnDelRow.Text = "删除行"
        Me.BtnDelRow.UseVisualStyleBackColor = True
        Me.BtnDelRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnInsertRow
        '
        Me.BtnInsertRow.Location = New System.Drawing.Point(433, 53)
        Me.BtnInsertRow.Name = "BtnInsertRow"
        Me.BtnInsertRow.Size = New System.Drawing.Size(75, 23)
        Me.BtnInsertRow.TabIndex = 114
        Me.BtnInsertRow.Text = "插入行"
        Me.BtnInsertRow.UseVisualStyleBackColor = True
        Me.BtnInsertRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAddRow
        '
        Me.BtnAddRow.Location = New System.Drawing.Point(433, 20)
        Me.BtnAddRow.Name = "BtnAddRow"
        Me.BtnAddRow.Size = New System.Drawing.Size(75, 23)
        Me.BtnAddRow.TabIndex = 113
        Me.BtnAddRow.Text = "新增行"
        Me.BtnAddRow.UseVisualStyleBackColor = True
        Me.BtnAddRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(433, 119)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 112
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '下移
        '
        Me.下移.Enabled = False
        Me.下移.Location = New System.Drawing.Point(414, 258)
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(23, 23)
        Me.下移.TabIndex = 118
        Me.下移.Text = "↓"
        Me.下移.UseVisualStyleBackColor = True
        Me.下移.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '上移
        '
        Me.上移.Enabled = False
        Me.上移.Location = New System.Drawing.Point(414, 229)
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(23, 23)
        Me.上移.TabIndex = 117
        Me.上移.Text = "↑"
        Me.上移.UseVisualStyleBackColor = True
        Me.上移.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '科目
        '
        Me.科目.Location = New System.Drawing.Point(116, 173)
        Me.科目.Name = "科目"
        Me.科目.Size = New System.Drawing.Size(113, 21)
        Me.科目.TabIndex = 119
        Me.科目.Tag = Nothing
        Me.科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '取数公式
        '
        Me.取数公式.Location = New System.Drawing.Point(212, 200)
        Me.取数公式.Name = "取数公式"
        Me.取数公式.Size = New System.Drawing.Size(113, 21)
        Me.取数公式.TabIndex = 120
        Me.取数公式.Tag = Nothing
        Me.取数公式.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.取数公式.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Frm自动转账_明细
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(533, 292)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.取数公式)
        Me.Controls.Add(Me.下移)
        Me.Controls.Add(Me.上移)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnDelRow)
        Me.Controls.Add(Me.BtnInsertRow)
        Me.Controls.Add(Me.BtnAddRow)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.凭证字)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.名称)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.科目)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm自动转账_明细"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm自动转账_明细"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.取数公式, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 凭证字 As System.Windows.Forms.ComboBox
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDelRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnInsertRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAddRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 下移 As C1.Win.C1Input.C1Button
    Friend WithEvents 上移 As C1.Win.C1Input.C1Button
    Friend WithEvents 科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 取数公式 As C1.Win.C1Input.C1DropDownControl
End Class
