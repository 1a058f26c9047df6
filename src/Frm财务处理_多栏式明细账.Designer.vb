<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm财务处理_多栏式明细账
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
        Me.Planname = New System.Windows.Forms.ComboBox
        Me.BtnDel = New C1.Win.C1Input.C1Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.上级科目 = New C1.Win.C1Input.C1DropDownControl
        Me.BtnAuto = New C1.Win.C1Input.C1Button
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label3 = New System.Windows.Forms.Label
        Me.起始期间 = New 期间选择框
        Me.Label4 = New System.Windows.Forms.Label
        Me.终止期间 = New 期间选择框
        Me.包括未过账凭证 = New System.Windows.Forms.CheckBox
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        CType(Me.上级科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "方案名称："
        '
        'Planname
        '
        Me.Planname.Location = New System.Drawing.Point(81, 14)
        Me.Planname.Name = "Planname"
        Me.Planname.Size = New System.Drawing.Size(180, 20)
        Me.Planname.TabIndex = 0
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(270, 12)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 23)
        Me.BtnDel.TabIndex = 1
        Me.BtnDel.Text = "删除方案"
        Me.BtnDel.UseVisualStyleBackColor = True
        Me.BtnDel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "上级科目："
        '
        '上级科目
        '
        Me.上级科目.Location = New System.Drawing.Point(81, 46)
        Me.上级科目.Name = "上级科目"
        Me.上级科目.Size = New System.Drawing.Size(180, 21)
        Me.上级科目.TabIndex = 2
        Me.上级科目.Tag = Nothing
        Me.上级科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.上级科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'BtnAuto
        '
        Me.BtnAuto.Location = New System.Drawing.Point(270, 45)
        Me.BtnAuto.Name = "BtnAuto"
        Me.BtnAuto.Size = New System.Drawing.Size(75, 23)
        Me.BtnAuto.TabIndex = 3
        Me.BtnAuto.Text = "自动编排"
        Me.BtnAuto.UseVisualStyleBackColor = True
        Me.BtnAuto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.Cols.Count = 4
        Me.C1FlexGrid1.Cols.Fixed = 0
        Me.C1FlexGrid1.Cols(0).Name = "栏目名称"
        Me.C1FlexGrid1.Cols(0).Caption = "栏目名称"
        Me.C1FlexGrid1.Cols(0).Width = 110
        Me.C1FlexGrid1.Cols(1).Name = "方向"
        Me.C1FlexGrid1.Cols(1).Caption = "方向"
        Me.C1FlexGrid1.Cols(1).ComboList = "借|贷"
        Me.C1FlexGrid1.Cols(1).Width = 45
        Me.C1FlexGrid1.Cols(2).Name = "科目代码"
        Me.C1FlexGrid1.Cols(2).Caption = "科目代码"
        Me.C1FlexGrid1.Cols(2).AllowEditing = False
        Me.C1FlexGrid1.Cols(2).Width = 90
        Me.C1FlexGrid1.Cols(3).Name = "科目名称"
        Me.C1FlexGrid1.Cols(3).Caption = "科目名称"
        Me.C1FlexGrid1.Cols(3).AllowEditing = False
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Location = New System.Drawing.Point(15, 78)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Size = New System.Drawing.Size(420, 200)
        Me.C1FlexGrid1.TabIndex = 4
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 294)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "会计期间："
        '
        '起始期间
        '
        Me.起始期间.CustomFormat = "yyyy年MM月"
        Me.起始期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.起始期间.Location = New System.Drawing.Point(81, 290)
        Me.起始期间.Name = "起始期间"
        Me.起始期间.ShowUpDown = True
        Me.起始期间.Size = New System.Drawing.Size(100, 21)
        Me.起始期间.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 294)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "至"
        '
        '终止期间
        '
        Me.终止期间.CustomFormat = "yyyy年MM月"
        Me.终止期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.终止期间.Location = New System.Drawing.Point(207, 290)
        Me.终止期间.Name = "终止期间"
        Me.终止期间.ShowUpDown = True
        Me.终止期间.Size = New System.Drawing.Size(100, 21)
        Me.终止期间.TabIndex = 6
        '
        '包括未过账凭证
        '
        Me.包括未过账凭证.AutoSize = True
        Me.包括未过账凭证.Location = New System.Drawing.Point(325, 293)
        Me.包括未过账凭证.Name = "包括未过账凭证"
        Me.包括未过账凭证.Size = New System.Drawing.Size(108, 16)
        Me.包括未过账凭证.TabIndex = 7
        Me.包括未过账凭证.Text = "包括未过账凭证"
        Me.包括未过账凭证.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(279, 326)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 8
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(360, 326)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm财务处理_多栏式明细账
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(450, 362)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Planname)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.上级科目)
        Me.Controls.Add(Me.BtnAuto)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.起始期间)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.终止期间)
        Me.Controls.Add(Me.包括未过账凭证)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm多栏式明细账"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm多栏式明细账"
        CType(Me.上级科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Planname As System.Windows.Forms.ComboBox
    Friend WithEvents BtnDel As C1.Win.C1Input.C1Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 上级科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents BtnAuto As C1.Win.C1Input.C1Button
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 起始期间 As 期间选择框
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 终止期间 As 期间选择框
    Friend WithEvents 包括未过账凭证 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
