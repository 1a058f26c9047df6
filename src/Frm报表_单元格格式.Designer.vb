<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm报表_单元格格式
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm报表_单元格格式))
        Me.横中线 = New System.Windows.Forms.Button()
        Me.上框线 = New System.Windows.Forms.Button()
        Me.纵中线 = New System.Windows.Forms.Button()
        Me.外边框 = New System.Windows.Forms.Button()
        Me.无边框 = New System.Windows.Forms.Button()
        Me.DisPanel = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.下框线 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.左框线 = New System.Windows.Forms.Button()
        Me.内部框 = New System.Windows.Forms.Button()
        Me.右框线 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ListLine = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.类型文本 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.示例 = New System.Windows.Forms.GroupBox()
        Me.LblSample = New System.Windows.Forms.Label()
        Me.数字分类 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.类型 = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.合并单元格 = New System.Windows.Forms.CheckBox()
        Me.自动换行 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbV = New System.Windows.Forms.ComboBox()
        Me.CmbH = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnFont = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblFont = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.BtnCanCel = New C1.Win.C1Input.C1Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3.SuspendLayout()
        CType(Me.ListLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.示例.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        '横中线
        '
        Me.横中线.BackgroundImage = CType(resources.GetObject("横中线.BackgroundImage"), System.Drawing.Image)
        Me.横中线.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.横中线.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.横中线.ImageIndex = 6
        Me.横中线.Location = New System.Drawing.Point(131, 206)
        Me.横中线.Name = "横中线"
        Me.横中线.Size = New System.Drawing.Size(24, 24)
        Me.横中线.TabIndex = 30
        Me.横中线.UseVisualStyleBackColor = True
        '
        '上框线
        '
        Me.上框线.BackgroundImage = CType(resources.GetObject("上框线.BackgroundImage"), System.Drawing.Image)
        Me.上框线.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.上框线.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.上框线.ImageIndex = 42
        Me.上框线.Location = New System.Drawing.Point(22, 108)
        Me.上框线.Name = "上框线"
        Me.上框线.Size = New System.Drawing.Size(24, 24)
        Me.上框线.TabIndex = 29
        Me.上框线.UseVisualStyleBackColor = True
        '
        '纵中线
        '
        Me.纵中线.BackgroundImage = CType(resources.GetObject("纵中线.BackgroundImage"), System.Drawing.Image)
        Me.纵中线.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.纵中线.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.纵中线.ImageIndex = 42
        Me.纵中线.Location = New System.Drawing.Point(22, 142)
        Me.纵中线.Name = "纵中线"
        Me.纵中线.Size = New System.Drawing.Size(24, 24)
        Me.纵中线.TabIndex = 28
        Me.纵中线.UseVisualStyleBackColor = True
        '
        '外边框
        '
        Me.外边框.BackgroundImage = CType(resources.GetObject("外边框.BackgroundImage"), System.Drawing.Image)
        Me.外边框.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.外边框.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.外边框.ImageIndex = 41
        Me.外边框.Location = New System.Drawing.Point(123, 25)
        Me.外边框.Name = "外边框"
        Me.外边框.Size = New System.Drawing.Size(43, 43)
        Me.外边框.TabIndex = 27
        Me.外边框.UseVisualStyleBackColor = True
        '
        '无边框
        '
        Me.无边框.BackgroundImage = CType(resources.GetObject("无边框.BackgroundImage"), System.Drawing.Image)
        Me.无边框.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.无边框.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.无边框.ImageIndex = 41
        Me.无边框.Location = New System.Drawing.Point(52, 25)
        Me.无边框.Name = "无边框"
        Me.无边框.Size = New System.Drawing.Size(43, 43)
        Me.无边框.TabIndex = 26
        Me.无边框.UseVisualStyleBackColor = True
        '
        'DisPanel
        '
        Me.DisPanel.BackgroundImage = My.Resources.Resources.边框4
        Me.DisPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DisPanel.Location = New System.Drawing.Point(52, 108)
        Me.DisPanel.Name = "DisPanel"
        Me.DisPanel.Size = New System.Drawing.Size(182, 92)
        Me.DisPanel.TabIndex = 25
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(191, 67)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 24)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "内部"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(120, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 24)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "外边框"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(49, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 24)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "无"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '下框线
        '
        Me.下框线.BackgroundImage = CType(resources.GetObject("下框线.BackgroundImage"), System.Drawing.Image)
        Me.下框线.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.下框线.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.下框线.ImageIndex = 5
        Me.下框线.Location = New System.Drawing.Point(22, 176)
        Me.下框线.Name = "下框线"
        Me.下框线.Size = New System.Drawing.Size(24, 24)
        Me.下框线.TabIndex = 1
        Me.下框线.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label16.Location = New System.Drawing.Point(52, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(186, 1)
        Me.Label16.TabIndex = 21
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label17.Location = New System.Drawing.Point(17, 85)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "预置"
        '
        '左框线
        '
        Me.左框线.BackgroundImage = CType(resources.GetObject("左框线.BackgroundImage"), System.Drawing.Image)
        Me.左框线.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.左框线.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.左框线.ImageIndex = 6
        Me.左框线.Location = New System.Drawing.Point(52, 206)
        Me.左框线.Name = "左框线"
        Me.左框线.Size = New System.Drawing.Size(24, 24)
        Me.左框线.TabIndex = 2
        Me.左框线.UseVisualStyleBackColor = True
        '
        '内部框
        '
        Me.内部框.BackgroundImage = CType(resources.GetObject("内部框.BackgroundImage"), System.Drawing.Image)
        Me.内部框.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.内部框.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.内部框.ImageIndex = 41
        Me.内部框.Location = New System.Drawing.Point(194, 25)
        Me.内部框.Name = "内部框"
        Me.内部框.Size = New System.Drawing.Size(43, 43)
        Me.内部框.TabIndex = 5
        Me.内部框.UseVisualStyleBackColor = True
        '
        '右框线
        '
        Me.右框线.BackgroundImage = CType(resources.GetObject("右框线.BackgroundImage"), System.Drawing.Image)
        Me.右框线.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.右框线.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.右框线.ImageIndex = 7
        Me.右框线.Location = New System.Drawing.Point(210, 206)
        Me.右框线.Name = "右框线"
        Me.右框线.Size = New System.Drawing.Size(24, 24)
        Me.右框线.TabIndex = 3
        Me.右框线.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label15.Location = New System.Drawing.Point(52, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(186, 1)
        Me.Label15.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label14.Location = New System.Drawing.Point(17, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "预置"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ListLine)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(246, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(113, 219)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "线条"
        '
        'ListLine
        '
        Me.ListLine.AllowEditing = False
        Me.ListLine.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.ListLine.ColumnInfo = "1,0,0,96,96,0,Columns:"
        Me.ListLine.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.ListLine.ForeColor = System.Drawing.Color.White
        Me.ListLine.Location = New System.Drawing.Point(9, 30)
        Me.ListLine.Name = "ListLine"
        Me.ListLine.Rows.Count = 13
        Me.ListLine.Rows.DefaultSize = 18
        Me.ListLine.Rows.Fixed = 0
        Me.ListLine.Rows.MaxSize = 15
        Me.ListLine.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ListLine.Size = New System.Drawing.Size(98, 182)
        Me.ListLine.StyleInfo = resources.GetString("ListLine.StyleInfo")
        Me.ListLine.TabIndex = 3
        Me.ListLine.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.System
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "样式:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(384, 265)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.类型文本)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.示例)
        Me.TabPage2.Controls.Add(Me.数字分类)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.类型)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(376, 240)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "数字"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        '类型文本
        '
        Me.类型文本.Location = New System.Drawing.Point(159, 69)
        Me.类型文本.Name = "类型文本"
        Me.类型文本.Size = New System.Drawing.Size(208, 21)
        Me.类型文本.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(159, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "类型："
        '
        '示例
        '
        Me.示例.Controls.Add(Me.LblSample)
        Me.示例.Location = New System.Drawing.Point(159, 16)
        Me.示例.Name = "示例"
        Me.示例.Size = New System.Drawing.Size(208, 36)
        Me.示例.TabIndex = 4
        Me.示例.TabStop = False
        Me.示例.Text = "示例"
        '
        'LblSample
        '
        Me.LblSample.AutoSize = True
        Me.LblSample.Location = New System.Drawing.Point(28, 16)
        Me.LblSample.Name = "LblSample"
        Me.LblSample.Size = New System.Drawing.Size(47, 12)
        Me.LblSample.TabIndex = 0
        Me.LblSample.Text = "1234.10"
        '
        '数字分类
        '
        Me.数字分类.FormattingEnabled = True
        Me.数字分类.ItemHeight = 12
        Me.数字分类.Items.AddRange(New Object() {"全部", "常规", "数值", "货币", "日期", "百分比"})
        Me.数字分类.Location = New System.Drawing.Point(16, 31)
        Me.数字分类.Name = "数字分类"
        Me.数字分类.Size = New System.Drawing.Size(137, 172)
        Me.数字分类.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "分类："
        '
        '类型
        '
        Me.类型.FormattingEnabled = True
        Me.类型.ItemHeight = 12
        Me.类型.Items.AddRange(New Object() {"G/通用格式", "0", "0.00", "#,##0", "#,##0.00", "￥#,##0", "￥#,##0.00", "0%", "0.00%", "yyyy年m月", "yyyy年m月d日", "m月d日", "yyyy-m-d", "m-d-yy"})
        Me.类型.Location = New System.Drawing.Point(159, 91)
        Me.类型.Name = "类型"
        Me.类型.Size = New System.Drawing.Size(208, 112)
        Me.类型.TabIndex = 37
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.合并单元格)
        Me.TabPage3.Controls.Add(Me.自动换行)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.CmbV)
        Me.TabPage3.Controls.Add(Me.CmbH)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(376, 240)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "对齐"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        '合并单元格
        '
        Me.合并单元格.AutoSize = True
        Me.合并单元格.Location = New System.Drawing.Point(20, 203)
        Me.合并单元格.Name = "合并单元格"
        Me.合并单元格.Size = New System.Drawing.Size(84, 16)
        Me.合并单元格.TabIndex = 26
        Me.合并单元格.Text = "合并单元格"
        Me.合并单元格.UseVisualStyleBackColor = True
        '
        '自动换行
        '
        Me.自动换行.AutoSize = True
        Me.自动换行.Location = New System.Drawing.Point(20, 172)
        Me.自动换行.Name = "自动换行"
        Me.自动换行.Size = New System.Drawing.Size(72, 16)
        Me.自动换行.TabIndex = 25
        Me.自动换行.Text = "自动换行"
        Me.自动换行.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(18, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "文本对齐方式"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label8.Location = New System.Drawing.Point(51, 153)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(300, 1)
        Me.Label8.TabIndex = 24
        '
        'CmbV
        '
        Me.CmbV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbV.FormattingEnabled = True
        Me.CmbV.Items.AddRange(New Object() {"靠上", "居中", "靠下"})
        Me.CmbV.Location = New System.Drawing.Point(18, 108)
        Me.CmbV.Name = "CmbV"
        Me.CmbV.Size = New System.Drawing.Size(156, 20)
        Me.CmbV.TabIndex = 22
        '
        'CmbH
        '
        Me.CmbH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbH.FormattingEnabled = True
        Me.CmbH.Items.AddRange(New Object() {"常规", "靠左", "居中", "靠右"})
        Me.CmbH.Location = New System.Drawing.Point(18, 56)
        Me.CmbH.Name = "CmbH"
        Me.CmbH.Size = New System.Drawing.Size(156, 20)
        Me.CmbH.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "垂直对齐:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "水平对齐:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(18, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "文本对齐方式"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label3.Location = New System.Drawing.Point(51, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 1)
        Me.Label3.TabIndex = 18
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.BtnFont)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(376, 240)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "字体"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'BtnFont
        '
        Me.BtnFont.Location = New System.Drawing.Point(268, 109)
        Me.BtnFont.Name = "BtnFont"
        Me.BtnFont.Size = New System.Drawing.Size(75, 23)
        Me.BtnFont.TabIndex = 4
        Me.BtnFont.Text = "字体"
        Me.BtnFont.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LblFont)
        Me.GroupBox2.Location = New System.Drawing.Point(32, 70)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "示例"
        '
        'LblFont
        '
        Me.LblFont.BackColor = System.Drawing.Color.White
        Me.LblFont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFont.Location = New System.Drawing.Point(3, 17)
        Me.LblFont.Name = "LblFont"
        Me.LblFont.Size = New System.Drawing.Size(194, 80)
        Me.LblFont.TabIndex = 0
        Me.LblFont.Text = "萨博软件"
        Me.LblFont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.外边框)
        Me.TabPage1.Controls.Add(Me.横中线)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.上框线)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.纵中线)
        Me.TabPage1.Controls.Add(Me.左框线)
        Me.TabPage1.Controls.Add(Me.下框线)
        Me.TabPage1.Controls.Add(Me.无边框)
        Me.TabPage1.Controls.Add(Me.内部框)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.DisPanel)
        Me.TabPage1.Controls.Add(Me.右框线)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(376, 240)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "边框"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(224, 284)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 32
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCanCel
        '
        Me.BtnCanCel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCanCel.Location = New System.Drawing.Point(313, 284)
        Me.BtnCanCel.Name = "BtnCanCel"
        Me.BtnCanCel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCanCel.TabIndex = 33
        Me.BtnCanCel.Text = "取消"
        Me.BtnCanCel.UseVisualStyleBackColor = True
        Me.BtnCanCel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1.jpg")
        Me.ImageList1.Images.SetKeyName(1, "7.jpg")
        Me.ImageList1.Images.SetKeyName(2, "12.jpg")
        Me.ImageList1.Images.SetKeyName(3, "6.jpg")
        Me.ImageList1.Images.SetKeyName(4, "3.jpg")
        Me.ImageList1.Images.SetKeyName(5, "13.jpg")
        Me.ImageList1.Images.SetKeyName(6, "(00,06).png")
        Me.ImageList1.Images.SetKeyName(7, "2.jpg")
        Me.ImageList1.Images.SetKeyName(8, "11.jpg")
        Me.ImageList1.Images.SetKeyName(9, "5.jpg")
        Me.ImageList1.Images.SetKeyName(10, "10.jpg")
        Me.ImageList1.Images.SetKeyName(11, "4.jpg")
        Me.ImageList1.Images.SetKeyName(12, "8.jpg")
        '
        'Frm报表_单元格格式
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(398, 322)
        Me.Controls.Add(Me.BtnCanCel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm报表_单元格格式"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "单元格格式"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ListLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.示例.ResumeLayout(False)
        Me.示例.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 内部框 As System.Windows.Forms.Button
    Friend WithEvents 右框线 As System.Windows.Forms.Button
    Friend WithEvents 左框线 As System.Windows.Forms.Button
    Friend WithEvents 下框线 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DisPanel As System.Windows.Forms.Panel
    Friend WithEvents 上框线 As System.Windows.Forms.Button
    Friend WithEvents 纵中线 As System.Windows.Forms.Button
    Friend WithEvents 外边框 As System.Windows.Forms.Button
    Friend WithEvents 无边框 As System.Windows.Forms.Button
    Friend WithEvents 横中线 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCanCel As C1.Win.C1Input.C1Button
    Friend WithEvents 示例 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSample As System.Windows.Forms.Label
    Friend WithEvents 数字分类 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CmbV As System.Windows.Forms.ComboBox
    Friend WithEvents CmbH As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnFont As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblFont As System.Windows.Forms.Label
    Friend WithEvents 合并单元格 As System.Windows.Forms.CheckBox
    Friend WithEvents 自动换行 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ListLine As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents 类型文本 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 类型 As System.Windows.Forms.ListBox

End Class
