<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm打印预览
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnPrint = New C1.Win.C1Input.C1Button
        Me.BtnFirst = New C1.Win.C1Input.C1Button
        Me.BtnPrev = New C1.Win.C1Input.C1Button
        Me.BtnNext = New C1.Win.C1Input.C1Button
        Me.BtnLast = New C1.Win.C1Input.C1Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.页码 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PageCount = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.显示比例 = New System.Windows.Forms.ComboBox
        Me.BtnClose = New C1.Win.C1Input.C1Button
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnPrint)
        Me.Panel1.Controls.Add(Me.BtnFirst)
        Me.Panel1.Controls.Add(Me.BtnPrev)
        Me.Panel1.Controls.Add(Me.BtnNext)
        Me.Panel1.Controls.Add(Me.BtnLast)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.页码)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PageCount)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.显示比例)
        Me.Panel1.Controls.Add(Me.BtnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 34)
        Me.Panel1.TabIndex = 0
        '
        'BtnPrint
        '
        Me.BtnPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnPrint.Location = New System.Drawing.Point(8, 5)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(60, 23)
        Me.BtnPrint.TabIndex = 0
        Me.BtnPrint.Text = "打印"
        Me.BtnPrint.UseVisualStyleBackColor = True
        Me.BtnPrint.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnFirst
        '
        Me.BtnFirst.Location = New System.Drawing.Point(84, 5)
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.Size = New System.Drawing.Size(50, 23)
        Me.BtnFirst.TabIndex = 1
        Me.BtnFirst.Text = "首页"
        Me.BtnFirst.UseVisualStyleBackColor = True
        Me.BtnFirst.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnPrev
        '
        Me.BtnPrev.Location = New System.Drawing.Point(136, 5)
        Me.BtnPrev.Name = "BtnPrev"
        Me.BtnPrev.Size = New System.Drawing.Size(50, 23)
        Me.BtnPrev.TabIndex = 2
        Me.BtnPrev.Text = "上页"
        Me.BtnPrev.UseVisualStyleBackColor = True
        Me.BtnPrev.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnNext
        '
        Me.BtnNext.Location = New System.Drawing.Point(188, 5)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(50, 23)
        Me.BtnNext.TabIndex = 3
        Me.BtnNext.Text = "下页"
        Me.BtnNext.UseVisualStyleBackColor = True
        Me.BtnNext.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnLast
        '
        Me.BtnLast.Location = New System.Drawing.Point(240, 5)
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.Size = New System.Drawing.Size(50, 23)
        Me.BtnLast.TabIndex = 4
        Me.BtnLast.Text = "末页"
        Me.BtnLast.UseVisualStyleBackColor = True
        Me.BtnLast.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(302, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "第"
        '
        '页码
        '
        Me.页码.Location = New System.Drawing.Point(322, 6)
        Me.页码.Name = "页码"
        Me.页码.ReadOnly = True
        Me.页码.Size = New System.Drawing.Size(36, 21)
        Me.页码.TabIndex = 6
        Me.页码.Text = "1"
        Me.页码.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(361, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "页  共"
        '
        'PageCount
        '
        Me.PageCount.Location = New System.Drawing.Point(405, 6)
        Me.PageCount.Name = "PageCount"
        Me.PageCount.ReadOnly = True
        Me.PageCount.Size = New System.Drawing.Size(36, 21)
        Me.PageCount.TabIndex = 8
        Me.PageCount.Text = "1"
        Me.PageCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(444, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "页"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(478, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "显示比例："
        '
        '显示比例
        '
        Me.显示比例.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.显示比例.Items.AddRange(New Object() {"整页", "50%", "75%", "100%", "150%", "200%"})
        Me.显示比例.Location = New System.Drawing.Point(544, 6)
        Me.显示比例.Name = "显示比例"
        Me.显示比例.Size = New System.Drawing.Size(70, 20)
        Me.显示比例.TabIndex = 11
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(630, 5)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(60, 23)
        Me.BtnClose.TabIndex = 12
        Me.BtnClose.Text = "关闭"
        Me.BtnClose.UseVisualStyleBackColor = True
        Me.BtnClose.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = True
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 34)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(784, 528)
        Me.PrintPreviewControl1.TabIndex = 1
        '
        'Frm打印预览
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.Name = "Frm打印预览"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "打印预览"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As C1.Win.C1Input.C1Button
    Friend WithEvents BtnFirst As C1.Win.C1Input.C1Button
    Friend WithEvents BtnPrev As C1.Win.C1Input.C1Button
    Friend WithEvents BtnNext As C1.Win.C1Input.C1Button
    Friend WithEvents BtnLast As C1.Win.C1Input.C1Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 页码 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PageCount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 显示比例 As System.Windows.Forms.ComboBox
    Friend WithEvents BtnClose As C1.Win.C1Input.C1Button
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
End Class
