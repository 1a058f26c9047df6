<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm报表_公式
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm报表_公式))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.S6 = New C1.Win.C1Input.C1Button()
        Me.S5 = New C1.Win.C1Input.C1Button()
        Me.S4 = New C1.Win.C1Input.C1Button()
        Me.S3 = New C1.Win.C1Input.C1Button()
        Me.S2 = New C1.Win.C1Input.C1Button()
        Me.S1 = New C1.Win.C1Input.C1Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.截止期间 = New System.Windows.Forms.ComboBox()
        Me.终止科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.起始科目 = New C1.Win.C1Input.C1DropDownControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.起始期间 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.年度 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.取数类型 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TxtCellName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Listreportname = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblItem = New System.Windows.Forms.Label()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.TxtFunction = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FunctionList = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.BtnClear = New C1.Win.C1Input.C1Button()
        Me.填上公式 = New C1.Win.C1Input.C1Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.终止科目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.起始科目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.S6)
        Me.GroupBox1.Controls.Add(Me.S5)
        Me.GroupBox1.Controls.Add(Me.S4)
        Me.GroupBox1.Controls.Add(Me.S3)
        Me.GroupBox1.Controls.Add(Me.S2)
        Me.GroupBox1.Controls.Add(Me.S1)
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "公式"
        '
        'S6
        '
        Me.S6.Location = New System.Drawing.Point(450, 41)
        Me.S6.Name = "S6"
        Me.S6.Size = New System.Drawing.Size(32, 24)
        Me.S6.TabIndex = 27
        Me.S6.Text = ")"
        Me.S6.UseVisualStyleBackColor = True
        Me.S6.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S5
        '
        Me.S5.Location = New System.Drawing.Point(450, 14)
        Me.S5.Name = "S5"
        Me.S5.Size = New System.Drawing.Size(32, 24)
        Me.S5.TabIndex = 26
        Me.S5.Text = "("
        Me.S5.UseVisualStyleBackColor = True
        Me.S5.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S4
        '
        Me.S4.Location = New System.Drawing.Point(412, 41)
        Me.S4.Name = "S4"
        Me.S4.Size = New System.Drawing.Size(32, 24)
        Me.S4.TabIndex = 25
        Me.S4.Text = "/"
        Me.S4.UseVisualStyleBackColor = True
        Me.S4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S3
        '
        Me.S3.Location = New System.Drawing.Point(412, 14)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(32, 24)
        Me.S3.TabIndex = 24
        Me.S3.Text = "*"
        Me.S3.UseVisualStyleBackColor = True
        Me.S3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S2
        '
        Me.S2.Location = New System.Drawing.Point(374, 41)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(32, 24)
        Me.S2.TabIndex = 23
        Me.S2.Text = "-"
        Me.S2.UseVisualStyleBackColor = True
        Me.S2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'S1
        '
        Me.S1.Location = New System.Drawing.Point(374, 14)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(32, 24)
        Me.S1.TabIndex = 22
        Me.S1.Text = "+"
        Me.S1.UseVisualStyleBackColor = True
        Me.S1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 14)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(364, 51)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 89)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 236)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.截止期间)
        Me.TabPage1.Controls.Add(Me.终止科目)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.起始科目)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.起始期间)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.年度)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.取数类型)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(480, 209)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "账上取数"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        '截止期间
        '
        Me.截止期间.FormattingEnabled = True
        Me.截止期间.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.截止期间.Location = New System.Drawing.Point(286, 74)
        Me.截止期间.Name = "截止期间"
        Me.截止期间.Size = New System.Drawing.Size(104, 22)
        Me.截止期间.TabIndex = 181
        Me.截止期间.Text = "0"
        '
        '终止科目
        '
        Me.终止科目.Location = New System.Drawing.Point(286, 116)
        Me.终止科目.Name = "终止科目"
        Me.终止科目.Size = New System.Drawing.Size(104, 23)
        Me.终止科目.TabIndex = 180
        Me.终止科目.Tag = Nothing
        Me.终止科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.终止科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(266, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 14)
        Me.Label5.TabIndex = 179
        Me.Label5.Text = "至"
        '
        '起始科目
        '
        Me.起始科目.Location = New System.Drawing.Point(157, 116)
        Me.起始科目.Name = "起始科目"
        Me.起始科目.Size = New System.Drawing.Size(106, 23)
        Me.起始科目.TabIndex = 178
        Me.起始科目.Tag = Nothing
        Me.起始科目.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.起始科目.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(91, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 14)
        Me.Label6.TabIndex = 177
        Me.Label6.Text = "科目代码："
        '
        '起始期间
        '
        Me.起始期间.FormattingEnabled = True
        Me.起始期间.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.起始期间.Location = New System.Drawing.Point(159, 74)
        Me.起始期间.Name = "起始期间"
        Me.起始期间.Size = New System.Drawing.Size(104, 22)
        Me.起始期间.TabIndex = 175
        Me.起始期间.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(266, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 14)
        Me.Label4.TabIndex = 171
        Me.Label4.Text = "至"
        '
        '年度
        '
        Me.年度.Location = New System.Drawing.Point(159, 27)
        Me.年度.Name = "年度"
        Me.年度.Size = New System.Drawing.Size(104, 23)
        Me.年度.TabIndex = 170
        Me.年度.Text = "0"
        Me.ToolTip1.SetToolTip(Me.年度, """0""默认为当前会计年度")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(91, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "年    度："
        '
        '取数类型
        '
        Me.取数类型.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.取数类型.FormattingEnabled = True
        Me.取数类型.Items.AddRange(New Object() {"C    期初余额", "JC   借方期初余额", "DC   贷方期初余额", "AC   期初绝对余额", "Y    期末余额", "JY   借方期末余额", "DY   贷方期末余额", "AY   期末绝对余额", "JF   借方发生额", "DF   贷方发生额", "JL   借方本年累计发生额", "DL   贷方本年累计发生额", "SY   损益表本期实际发生额", "SL   损益表本年实际发生额"})
        Me.取数类型.Location = New System.Drawing.Point(159, 160)
        Me.取数类型.Name = "取数类型"
        Me.取数类型.Size = New System.Drawing.Size(231, 22)
        Me.取数类型.TabIndex = 167
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(91, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 14)
        Me.Label3.TabIndex = 166
        Me.Label3.Text = "取数类型："
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(91, 77)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 14)
        Me.Label51.TabIndex = 161
        Me.Label51.Text = "会计期间："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TxtCellName)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(480, 209)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "表间取数"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TxtCellName
        '
        Me.TxtCellName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCellName.Location = New System.Drawing.Point(241, 45)
        Me.TxtCellName.Name = "TxtCellName"
        Me.TxtCellName.Size = New System.Drawing.Size(220, 23)
        Me.TxtCellName.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 14)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "单元名称："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Listreportname)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(197, 176)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "报表名称"
        '
        'Listreportname
        '
        Me.Listreportname.FormattingEnabled = True
        Me.Listreportname.ItemHeight = 14
        Me.Listreportname.Location = New System.Drawing.Point(15, 20)
        Me.Listreportname.Name = "Listreportname"
        Me.Listreportname.Size = New System.Drawing.Size(166, 144)
        Me.Listreportname.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.LblItem)
        Me.TabPage3.Controls.Add(Me.LblMsg)
        Me.TabPage3.Controls.Add(Me.TxtFunction)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(480, 209)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "运算函数"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(239, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 14)
        Me.Label9.TabIndex = 165
        Me.Label9.Text = "函数参数："
        '
        'LblItem
        '
        Me.LblItem.Location = New System.Drawing.Point(233, 88)
        Me.LblItem.Name = "LblItem"
        Me.LblItem.Size = New System.Drawing.Size(242, 16)
        Me.LblItem.TabIndex = 163
        '
        'LblMsg
        '
        Me.LblMsg.Location = New System.Drawing.Point(233, 104)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(242, 23)
        Me.LblMsg.TabIndex = 161
        '
        'TxtFunction
        '
        Me.TxtFunction.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFunction.Location = New System.Drawing.Point(241, 36)
        Me.TxtFunction.Name = "TxtFunction"
        Me.TxtFunction.Size = New System.Drawing.Size(220, 23)
        Me.TxtFunction.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FunctionList)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(197, 176)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "函数名称"
        '
        'FunctionList
        '
        Me.FunctionList.FormattingEnabled = True
        Me.FunctionList.ItemHeight = 14
        Me.FunctionList.Items.AddRange(New Object() {"ABS", "AVERAGE", "COUNT", "IF", "MAX", "MIN", "ROUND", "SUM", "TODAY"})
        Me.FunctionList.Location = New System.Drawing.Point(15, 20)
        Me.FunctionList.Name = "FunctionList"
        Me.FunctionList.Size = New System.Drawing.Size(166, 144)
        Me.FunctionList.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(131, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 14)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "参数："
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(419, 335)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(338, 335)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 10
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(257, 335)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(75, 23)
        Me.BtnClear.TabIndex = 13
        Me.BtnClear.Text = "消除公式"
        Me.BtnClear.UseVisualStyleBackColor = True
        Me.BtnClear.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '填上公式
        '
        Me.填上公式.Location = New System.Drawing.Point(176, 335)
        Me.填上公式.Name = "填上公式"
        Me.填上公式.Size = New System.Drawing.Size(75, 23)
        Me.填上公式.TabIndex = 12
        Me.填上公式.Text = "填上公式"
        Me.填上公式.UseVisualStyleBackColor = True
        Me.填上公式.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm报表_公式
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(513, 370)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.填上公式)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm报表_公式"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公式向导"
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.终止科目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.起始科目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents 取数类型 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtFunction As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents FunctionList As System.Windows.Forms.ListBox
    Friend WithEvents LblItem As System.Windows.Forms.Label
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents S6 As C1.Win.C1Input.C1Button
    Friend WithEvents S5 As C1.Win.C1Input.C1Button
    Friend WithEvents S4 As C1.Win.C1Input.C1Button
    Friend WithEvents S3 As C1.Win.C1Input.C1Button
    Friend WithEvents S2 As C1.Win.C1Input.C1Button
    Friend WithEvents S1 As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnClear As C1.Win.C1Input.C1Button
    Friend WithEvents 填上公式 As C1.Win.C1Input.C1Button
    Friend WithEvents 起始期间 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 年度 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents 终止科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 起始科目 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 截止期间 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Listreportname As System.Windows.Forms.ListBox
    Friend WithEvents TxtCellName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
