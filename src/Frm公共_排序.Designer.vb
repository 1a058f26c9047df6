<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm公共_排序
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
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Btn升序 = New C1.Win.C1Input.C1Button
        Me.Btn降序 = New C1.Win.C1Input.C1Button
        Me.Btn不排序 = New C1.Win.C1Input.C1Button
        Me.BtnUp = New C1.Win.C1Input.C1Button
        Me.BtnDown = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = "2,0,Columns:Name=列名,Width=150|Name=排序方式,Width=80,Align=Center"
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Location = New System.Drawing.Point(12, 12)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FlexGrid1.Size = New System.Drawing.Size(260, 292)
        Me.C1FlexGrid1.TabIndex = 0
        '
        'Btn升序
        '
        Me.Btn升序.Location = New System.Drawing.Point(285, 12)
        Me.Btn升序.Name = "Btn升序"
        Me.Btn升序.Size = New System.Drawing.Size(75, 23)
        Me.Btn升序.TabIndex = 1
        Me.Btn升序.Text = "升序"
        Me.Btn升序.UseVisualStyleBackColor = True
        Me.Btn升序.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Btn降序
        '
        Me.Btn降序.Location = New System.Drawing.Point(285, 41)
        Me.Btn降序.Name = "Btn降序"
        Me.Btn降序.Size = New System.Drawing.Size(75, 23)
        Me.Btn降序.TabIndex = 2
        Me.Btn降序.Text = "降序"
        Me.Btn降序.UseVisualStyleBackColor = True
        Me.Btn降序.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Btn不排序
        '
        Me.Btn不排序.Location = New System.Drawing.Point(285, 70)
        Me.Btn不排序.Name = "Btn不排序"
        Me.Btn不排序.Size = New System.Drawing.Size(75, 23)
        Me.Btn不排序.TabIndex = 3
        Me.Btn不排序.Text = "不排序"
        Me.Btn不排序.UseVisualStyleBackColor = True
        Me.Btn不排序.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnUp
        '
        Me.BtnUp.Location = New System.Drawing.Point(285, 112)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(26, 23)
        Me.BtnUp.TabIndex = 4
        Me.BtnUp.Text = "↑"
        Me.BtnUp.UseVisualStyleBackColor = True
        Me.BtnUp.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDown
        '
        Me.BtnDown.Location = New System.Drawing.Point(285, 141)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(26, 23)
        Me.BtnDown.TabIndex = 5
        Me.BtnDown.Text = "↓"
        Me.BtnDown.UseVisualStyleBackColor = True
        Me.BtnDown.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(285, 252)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(285, 281)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm公共_排序
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(374, 316)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.Btn升序)
        Me.Controls.Add(Me.Btn降序)
        Me.Controls.Add(Me.Btn不排序)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm公共_排序"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "排序"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Btn升序 As C1.Win.C1Input.C1Button
    Friend WithEvents Btn降序 As C1.Win.C1Input.C1Button
    Friend WithEvents Btn不排序 As C1.Win.C1Input.C1Button
    Friend WithEvents BtnUp As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDown As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
