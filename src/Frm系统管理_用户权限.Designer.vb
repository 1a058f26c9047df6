<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm系统管理_用户权限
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证录入")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证查询")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证审核")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证过账")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证修改")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证删除")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证作废")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("修改其他用户凭证")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("期末结账")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("自动转账")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("结转损益")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("期末处理", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("总分类账")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("明细分类账")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("多栏式明细账")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数量金额总账")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数量金额明细账")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证汇总表")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("科目日报表")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("试算平衡表")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("科目余额表")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账表", New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22})
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("基础资料")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("财务处理", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode13, TreeNode23, TreeNode24})
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产增加")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产修改")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产删除")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产减少")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产变动")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产审核")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工作量管理")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("计提折旧")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产结账")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("基础资料")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产查询")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产账表")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("固定资产", New System.Windows.Forms.TreeNode() {TreeNode26, TreeNode27, TreeNode28, TreeNode29, TreeNode30, TreeNode31, TreeNode32, TreeNode33, TreeNode34, TreeNode35, TreeNode36, TreeNode37})
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工资项目")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工资公式")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工资录入")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("计件工资")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("月末处理")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("基础资料")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工资报表")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工资管理", New System.Windows.Forms.TreeNode() {TreeNode39, TreeNode40, TreeNode41, TreeNode42, TreeNode43, TreeNode44, TreeNode45})
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("报表系统")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("报表分析")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("报表及分析", New System.Windows.Forms.TreeNode() {TreeNode47, TreeNode48})
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("现金日记账")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("银行日记账")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("银行对账单")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("现金盘点")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("银行对账")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("出纳结账")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账户管理")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("基础资料")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("出纳账表")
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("出纳管理", New System.Windows.Forms.TreeNode() {TreeNode50, TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57, TreeNode58})
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新建账套")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账套备份")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账套恢复")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账套整理")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账套设置")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("在线升级")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("系统设置", New System.Windows.Forms.TreeNode() {TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65})
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("全部权限", New System.Windows.Forms.TreeNode() {TreeNode25, TreeNode38, TreeNode46, TreeNode49, TreeNode59, TreeNode66})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm系统管理_用户权限))
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(251, 12)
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
        Me.BtnCancel.Location = New System.Drawing.Point(251, 55)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TreeView1
        '
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Indent = 19
        Me.TreeView1.ItemHeight = 18
        Me.TreeView1.Location = New System.Drawing.Point(12, 12)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "凭证录入"
        TreeNode1.Text = "凭证录入"
        TreeNode2.Name = "凭证查询"
        TreeNode2.Text = "凭证查询"
        TreeNode3.Name = "凭证审核"
        TreeNode3.Text = "凭证审核"
        TreeNode4.Name = "凭证过账"
        TreeNode4.Text = "凭证过账"
        TreeNode5.Name = "凭证修改"
        TreeNode5.Text = "凭证修改"
        TreeNode6.Name = "凭证删除"
        TreeNode6.Text = "凭证删除"
        TreeNode7.Name = "凭证作废"
        TreeNode7.Text = "凭证作废"
        TreeNode8.Name = "修改其他用户凭证"
        TreeNode8.Text = "修改其他用户凭证"
        TreeNode9.Name = "凭证"
        TreeNode9.Text = "凭证"
        TreeNode10.Name = "期末结账"
        TreeNode10.Text = "期末结账"
        TreeNode11.Name = "自动转账"
        TreeNode11.Text = "自动转账"
        TreeNode12.Name = "结转损益"
        TreeNode12.Text = "结转损益"
        TreeNode13.Name = "期末处理"
        TreeNode13.Text = "期末处理"
        TreeNode14.Name = "总分类账"
        TreeNode14.Text = "总分类账"
        TreeNode15.Name = "明细分类账"
        TreeNode15.Text = "明细分类账"
        TreeNode16.Name = "多栏式明细账"
        TreeNode16.Text = "多栏式明细账"
        TreeNode17.Name = "数量金额总账"
        TreeNode17.Text = "数量金额总账"
        TreeNode18.Name = "数量金额明细账"
        TreeNode18.Text = "数量金额明细账"
        TreeNode19.Name = "凭证汇总表"
        TreeNode19.Text = "凭证汇总表"
        TreeNode20.Name = "科目日报表"
        TreeNode20.Text = "科目日报表"
        TreeNode21.Name = "试算平衡表"
        TreeNode21.Text = "试算平衡表"
        TreeNode22.Name = "科目余额表"
        TreeNode22.Text = "科目余额表"
        TreeNode23.Name = "账表"
        TreeNode23.Text = "账表"
        TreeNode24.Name = "财务处理基础资料"
        TreeNode24.Text = "基础资料"
        TreeNode25.Name = "财务处理"
        TreeNode25.Text = "财务处理"
        TreeNode26.Name = "固定资产增加"
        TreeNode26.Text = "固定资产增加"
        TreeNode27.Name = "固定资产修改"
        TreeNode27.Text = "固定资产修改"
        TreeNode28.Name = "固定资产删除"
        TreeNode28.Text = "固定资产删除"
        TreeNode29.Name = "固定资产减少"
        TreeNode29.Text = "固定资产减少"
        TreeNode30.Name = "固定资产变动"
        TreeNode30.Text = "固定资产变动"
        TreeNode31.Name = "固定资产审核"
        TreeNode31.Text = "固定资产审核"
        TreeNode32.Name = "工作量管理"
        TreeNode32.Text = "工作量管理"
        TreeNode33.Name = "计提折旧"
        TreeNode33.Text = "计提折旧"
        TreeNode34.Name = "固定资产结账"
        TreeNode34.Text = "固定资产结账"
        TreeNode35.Name = "固定资产基础资料"
        TreeNode35.Text = "基础资料"
        TreeNode36.Name = "固定资产查询"
        TreeNode36.Text = "固定资产查询"
        TreeNode37.Name = "固定资产账表"
        TreeNode37.Text = "固定资产账表"
        TreeNode38.Name = "固定资产"
        TreeNode38.Text = "固定资产"
        TreeNode39.Name = "工资项目"
        TreeNode39.Text = "工资项目"
        TreeNode40.Name = "工资公式"
        TreeNode40.Text = "工资公式"
        TreeNode41.Name = "工资录入"
        TreeNode41.Text = "工资录入"
        TreeNode42.Name = "计件工资"
        TreeNode42.Text = "计件工资"
        TreeNode43.Name = "月末处理"
        TreeNode43.Text = "月末处理"
        TreeNode44.Name = "工资管理基础资料"
        TreeNode44.Text = "基础资料"
        TreeNode45.Name = "工资报表"
        TreeNode45.Text = "工资报表"
        TreeNode46.Name = "工资管理"
        TreeNode46.Text = "工资管理"
        TreeNode47.Name = "报表系统"
        TreeNode47.Text = "报表系统"
        TreeNode48.Name = "报表分析"
        TreeNode48.Text = "报表分析"
        TreeNode49.Name = "报表及分析"
        TreeNode49.Text = "报表及分析"
        TreeNode50.Name = "现金日记账"
        TreeNode50.Text = "现金日记账"
        TreeNode51.Name = "银行日记账"
        TreeNode51.Text = "银行日记账"
        TreeNode52.Name = "银行对账单"
        TreeNode52.Text = "银行对账单"
        TreeNode53.Name = "现金盘点"
        TreeNode53.Text = "现金盘点"
        TreeNode54.Name = "银行对账"
        TreeNode54.Text = "银行对账"
        TreeNode55.Name = "出纳结账"
        TreeNode55.Text = "出纳结账"
        TreeNode56.Name = "账户管理"
        TreeNode56.Text = "账户管理"
        TreeNode57.Name = "出纳管理基础资料"
        TreeNode57.Text = "基础资料"
        TreeNode58.Name = "出纳账表"
        TreeNode58.Text = "出纳账表"
        TreeNode59.Name = "出纳管理"
        TreeNode59.Text = "出纳管理"
        TreeNode60.Name = "新建账套"
        TreeNode60.Text = "新建账套"
        TreeNode61.Name = "账套备份"
        TreeNode61.Text = "账套备份"
        TreeNode62.Name = "账套恢复"
        TreeNode62.Text = "账套恢复"
        TreeNode63.Name = "账套整理"
        TreeNode63.Text = "账套整理"
        TreeNode64.Name = "账套设置"
        TreeNode64.Text = "账套设置"
        TreeNode65.Name = "在线升级"
        TreeNode65.Text = "在线升级"
        TreeNode66.Name = "系统设置"
        TreeNode66.Text = "系统设置"
        TreeNode67.Name = "全部权限"
        TreeNode67.Text = "全部权限"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode67})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(223, 216)
        Me.TreeView1.TabIndex = 8
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "clip0004.bmp")
        Me.ImageList1.Images.SetKeyName(1, "clip0005.bmp")
        Me.ImageList1.Images.SetKeyName(2, "clip0006.bmp")
        '
        'Frm用户权限
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(338, 240)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm用户权限"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "授权设置"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
