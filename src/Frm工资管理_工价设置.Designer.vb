<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资管理_工价设置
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm工资管理_工价设置))
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.BtnDown = New C1.Win.C1Input.C1Button
        Me.BtnUp = New C1.Win.C1Input.C1Button
        Me.CmbCp = New C1.Win.C1Input.C1DropDownControl
        Me.CmbGx = New C1.Win.C1Input.C1DropDownControl
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1Button1 = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnDelRow = New C1.Win.C1Input.C1Button
        Me.BtnAddRow = New C1.Win.C1Input.C1Button
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbCp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbGx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.AliceBlue
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.C1FlexGrid1.Location = New System.Drawing.Point(12, 12)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.Size = New System.Drawing.Size(374, 289)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 65
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'BtnDown
        '
        Me.BtnDown.Enabled = False
        Me.BtnDown.Location = New System.Drawing.Point(392, 278)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(26, 23)
        Me.BtnDown.TabIndex = 71
        Me.BtnDown.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.BtnDown, "下移")
        Me.BtnDown.UseVisualStyleBackColor = True
        Me.BtnDown.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnUp
        '
        Me.BtnUp.Enabled = False
        Me.BtnUp.Location = New System.Drawing.Point(392, 249)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(26, 23)
        Me.BtnUp.TabIndex = 70
        Me.BtnUp.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.BtnUp, "上移")
        Me.BtnUp.UseVisualStyleBackColor = True
        Me.BtnUp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CmbCp
        '
        Me.CmbCp.Location = New System.Drawing.Point(186, 147)
        Me.CmbCp.Name = "CmbCp"
        Me.CmbCp.Size = New System.Drawing.Size(155, 21)
        Me.CmbCp.TabIndex = 152
        Me.CmbCp.Tag = Nothing
        Me.CmbCp.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.CmbCp.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'CmbGx
        '
        Me.CmbGx.Location = New System.Drawing.Point(194, 155)
        Me.CmbGx.Name = "CmbGx"
        Me.CmbGx.Size = New System.Drawing.Size(155, 21)
        Me.CmbGx.TabIndex = 153
        Me.CmbGx.Tag = Nothing
        Me.CmbGx.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.CmbGx.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'C1Button1
        '
        Me.C1Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.C1Button1.Location = New System.Drawing.Point(404, 63)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(75, 23)
        Me.C1Button1.TabIndex = 157
        Me.C1Button1.Text = "取消"
        Me.C1Button1.UseVisualStyleBackColor = True
        Me.C1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(404, 22)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 156
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDelRow
        '
        Me.BtnDelRow.Image = CType(resources.GetObject("BtnDelRow.Image"), System.Drawing.Image)
        Me.BtnDelRow.Location = New System.Drawing.Point(392, 220)
        Me.BtnDelRow.Name = "BtnDelRow"
        Me.BtnDelRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnDelRow.TabIndex = 155
        Me.ToolTip1.SetToolTip(Me.BtnDelRow, "删除")
        Me.BtnDelRow.UseVisualStyleBackColor = True
        Me.BtnDelRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAddRow
        '
        Me.BtnAddRow.Image = CType(resources.GetObject("BtnAddRow.Image"), System.Drawing.Image)
        Me.BtnAddRow.Location = New System.Drawing.Point(392, 191)
        Me.BtnAddRow.Name = "BtnAddRow"
        Me.BtnAddRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnAddRow.TabIndex = 154
        Me.ToolTip1.SetToolTip(Me.BtnAddRow, "新增")
        Me.BtnAddRow.UseVisualStyleBackColor = True
        Me.BtnAddRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm工资管理_工价设置
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(496, 314)
        Me.Controls.Add(Me.C1Button1)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnDelRow)
        Me.Controls.Add(Me.BtnAddRow)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.CmbGx)
        Me.Controls.Add(Me.CmbCp)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnUp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm工资管理_工价设置"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "工价设置"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbCp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbGx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BtnDown As C1.Win.C1Input.C1Button
    Friend WithEvents BtnUp As C1.Win.C1Input.C1Button
    Friend WithEvents CmbCp As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents CmbGx As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents C1Button1 As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDelRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAddRow As C1.Win.C1Input.C1Button
End Class
