<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm固定资产_附属设备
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm固定资产_附属设备))
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.BtnDown = New C1.Win.C1Input.C1Button()
        Me.BtnUp = New C1.Win.C1Input.C1Button()
        Me.BtnDelRow = New C1.Win.C1Input.C1Button()
        Me.BtnAddRow = New C1.Win.C1Input.C1Button()
        Me.存放地点 = New C1.Win.C1Input.C1DropDownControl()
        Me.计量单位 = New C1.Win.C1Input.C1DropDownControl()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.存放地点, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.计量单位, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.C1FlexGrid1.Location = New System.Drawing.Point(12, 12)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 20
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(396, 260)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 112
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(429, 66)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 118
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(429, 28)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 117
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDown
        '
        Me.BtnDown.Location = New System.Drawing.Point(419, 248)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(26, 23)
        Me.BtnDown.TabIndex = 116
        Me.BtnDown.Text = "↓"
        Me.BtnDown.UseVisualStyleBackColor = True
        Me.BtnDown.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnUp
        '
        Me.BtnUp.Location = New System.Drawing.Point(419, 221)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(26, 23)
        Me.BtnUp.TabIndex = 115
        Me.BtnUp.Text = "↑"
        Me.BtnUp.UseVisualStyleBackColor = True
        Me.BtnUp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDelRow
        '
        Me.BtnDelRow.Image = CType(resources.GetObject("BtnDelRow.Image"), System.Drawing.Image)
        Me.BtnDelRow.Location = New System.Drawing.Point(419, 194)
        Me.BtnDelRow.Name = "BtnDelRow"
        Me.BtnDelRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnDelRow.TabIndex = 114
        Me.BtnDelRow.UseVisualStyleBackColor = True
        Me.BtnDelRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAddRow
        '
        Me.BtnAddRow.Image = CType(resources.GetObject("BtnAddRow.Image"), System.Drawing.Image)
        Me.BtnAddRow.Location = New System.Drawing.Point(419, 167)
        Me.BtnAddRow.Name = "BtnAddRow"
        Me.BtnAddRow.Size = New System.Drawing.Size(26, 23)
        Me.BtnAddRow.TabIndex = 113
        Me.BtnAddRow.UseVisualStyleBackColor = True
        Me.BtnAddRow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '存放地点
        '
        Me.存放地点.Location = New System.Drawing.Point(250, 145)
        Me.存放地点.Name = "存放地点"
        Me.存放地点.Size = New System.Drawing.Size(113, 21)
        Me.存放地点.TabIndex = 122
        Me.存放地点.Tag = Nothing
        Me.存放地点.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.存放地点.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '计量单位
        '
        Me.计量单位.Location = New System.Drawing.Point(154, 118)
        Me.计量单位.Name = "计量单位"
        Me.计量单位.Size = New System.Drawing.Size(113, 21)
        Me.计量单位.TabIndex = 121
        Me.计量单位.Tag = Nothing
        Me.计量单位.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.计量单位.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Frm附属设备
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(516, 284)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.存放地点)
        Me.Controls.Add(Me.计量单位)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.BtnDelRow)
        Me.Controls.Add(Me.BtnAddRow)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm附属设备"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "附属设备"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.存放地点, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.计量单位, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDown As C1.Win.C1Input.C1Button
    Friend WithEvents BtnUp As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDelRow As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAddRow As C1.Win.C1Input.C1Button
    Friend WithEvents 存放地点 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 计量单位 As C1.Win.C1Input.C1DropDownControl
End Class
