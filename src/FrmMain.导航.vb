' Routes clicks on the main form's navigation topic bars to the forms that do the work, and
' switches which navigation panel is shown. Each LinkClick handler picks a branch by the clicked
' link's text and runs CheckLimit with a key for that group of items. Only when CheckLimit returns
' False does it open a new modal dialog or an MDI child under FrmMdi. The RowColChange handler on
' MySelItem shows one of seven panels and writes the module's current period from 账套设置 into
' FrmMdi's status labels; for the report system it also rebuilds the report links from the 报表
' table and attaches LinkLbl_LinkClick to them. Every query goes through the shared Cmd field on
' FrmLogin.SystemCon, which must already be open, and every handler catches exceptions and shows
' their message in a message box.
Imports System.Data.OleDb

Partial Public Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '财务处理基础资料菜单操作事件
    Private Sub 财务处理_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 财务处理.LinkClick
        ' Both dialog branches create a fresh instance on each click. The two base-data items
        ' share one CheckLimit key, while each ledger report is checked under its own link text.
        Dim Frm As Frm财务处理_会计科目
        Dim FrmLstBase As Frm公共_基础资料
        Try
            ' Link text is compared exactly, so a link whose text matches no Case falls through
            ' and the click does nothing.
            Select Case e.Link.Text
                Case "会计科目"
                    If CheckLimit("财务处理基础资料") = False Then
                        Frm = New Frm财务处理_会计科目
                        ' LowItem is set to True before showing, and it is the only setting passed
                        ' to the chart-of-accounts dialog here.
                        Frm.LowItem = True
                        Frm.ShowDialog()
                    End If
                Case "凭证字", "结算方式"
                    If CheckLimit("财务处理基础资料") = False Then
                        FrmLstBase = New Frm公共_基础资料
                        ' The link text is the only value handed to the shared list dialog, so
                        ' "凭证字" and "结算方式" open the same class, told apart only by its title.
                        FrmLstBase.Text = e.Link.Text
                        FrmLstBase.ShowDialog()
                    End If
                Case "总分类账", "明细分类账", "数量金额总账", "数量金额明细账", "凭证汇总表", "科目余额表", "科目日报表", "试算平衡表", "多栏式明细账"
                    If CheckLimit(e.Link.Text) = False Then
                        ' The ledger reports refuse to open while 记账凭证 is empty: COUNT(ID) returns
                        ' 0, the test below fails and the warning is shown instead.
                        Cmd = New OleDbCommand("SELECT COUNT(ID) FROM 记账凭证", FrmLogin.SystemCon)
                        ' ExecuteScalar returns an Object, so this comparison is late bound; a
                        ' count of 3, for example, passes and the report opens.
                        If Cmd.ExecuteScalar > 0 Then
                            ' This is the form's default instance, so the nine ledger reports
                            ' share one window, one report at a time.
                            ' The window builds its report only when first shown, so another report gets a new window.
                            If Frm财务处理_账簿.Visible And Frm财务处理_账簿.Text <> e.Link.Text Then Frm财务处理_账簿.Close()
                            ' MdiParent is set before Show so the window first appears inside
                            ' FrmMdi.
                            Frm财务处理_账簿.MdiParent = FrmMdi
                            Frm财务处理_账簿.Text = e.Link.Text
                            Frm财务处理_账簿.Show()
                        Else
                            MsgBox("系统检测到尚末录入任何凭证，请录入凭证后再操作！", MsgBoxStyle.Exclamation)
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Any exception, including a failed count query, ends here; only its message is shown
            ' and the click otherwise has no effect.
            MsgBox(ex.Message)
        End Try
    End Sub

    '固定资产基础资料菜单操作事件
    Private Sub 固定资产_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 固定资产.LinkClick
        Dim FrmLstBase As Frm公共_基础资料   '此窗体用于增加 资产类别 ，使用状态 ，经济用途 ，存放地点，计量单位 等项目
        Dim FrmTree As Frm公共_树型资料      '此窗体专门用于增加 变动方式
        Dim FrmLstBase2 As Frm公共_基础资料  '此窗体专门用于增加 折旧方法
        Try
            Select Case e.Link.Text
                ' These five items all open the same list dialog under the 固定资产基础资料 key, told
                ' apart only by the title set below.
                Case "资产类别", "使用状态", "存放地点", "计量单位", "经济用途"
                    If CheckLimit("固定资产基础资料") = False Then
                        FrmLstBase = New Frm公共_基础资料
                        FrmLstBase.Text = e.Link.Text
                        FrmLstBase.ShowDialog()
                    End If
                Case "变动方式"
                    If CheckLimit("固定资产基础资料") = False Then
                        FrmTree = New Frm公共_树型资料
                        FrmTree.Text = e.Link.Text
                        FrmTree.ShowDialog()
                    End If
                Case "折旧方法"
                    If CheckLimit("固定资产基础资料") = False Then
                        FrmLstBase2 = New Frm公共_基础资料
                        FrmLstBase2.Text = e.Link.Text
                        ' Only this branch hides the add, delete and modify buttons, so the
                        ' depreciation-method list opens without those edit controls.
                        FrmLstBase2.BtnAddRow.Visible = False
                        FrmLstBase2.BtnDelRow.Visible = False
                        FrmLstBase2.BtnModify.Visible = False
                        FrmLstBase2.ShowDialog()
                    End If
                Case "卡片查询", "工作总量查询"
                    If CheckLimit("固定资产查询") = False Then
                        ' Query and report items share the default instance of Frm固定资产账表 under
                        ' different CheckLimit keys. Unlike the ledger branch, an open window is
                        ' not closed first; its Text is only reassigned before Show.
                        Frm固定资产账表.MdiParent = FrmMdi
                        Frm固定资产账表.Text = e.Link.Text
                        Frm固定资产账表.Show()
                    End If
                Case "固定资产清单", "固定资产变动情况表", "固定资产增减表", "折旧费用分配表", "固定资产明细账", "固定资产数量统计表", "变动历史记录表", "固定资产折旧明细表", "固定资产折旧汇总表", "固定资产到期提示表", "固定资产处理情况表", "固定资产构成分析表", "附属设备明细表"
                    If CheckLimit("固定资产账表") = False Then
                        Frm固定资产账表.MdiParent = FrmMdi
                        Frm固定资产账表.Text = e.Link.Text
                        Frm固定资产账表.Show()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '工资菜单
    '职员资料
    Private Sub 工资菜单_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 工资菜单.LinkClick
        Dim FrmTree As Frm公共_树型资料
        Dim Frm工资管理_人事项目2 As Frm工资管理_人事项目
        Dim FrmTree2 As Frm公共_树型资料
        Dim FrmRate工价 As Frm工资管理_工价设置
        Try
            Select Case e.Link.Text
                Case "部门"
                    If CheckLimit("工资管理基础资料") = False Then
                        FrmTree = New Frm公共_树型资料
                        FrmTree.Text = e.Link.Text
                        FrmTree.ShowDialog()
                    End If
                Case "职员"
                    If CheckLimit("工资管理基础资料") = False Then
                        Frm工资管理_人事档案.MdiParent = FrmMdi
                        ' The title is fixed rather than taken from the link text, which is "职员".
                        Frm工资管理_人事档案.Text = "人事档案"
                        Frm工资管理_人事档案.Show()
                    End If
                Case "人事项目"
                    If CheckLimit("工资管理基础资料") = False Then
                        Frm工资管理_人事项目2 = New Frm工资管理_人事项目
                        Frm工资管理_人事项目2.ShowDialog()
                    End If
                Case "产品", "工序"
                    ' 产品 and 工序 are gated by 计件工资 rather than 工资管理基础资料, though they open the same
                    ' tree dialog as 部门.
                    If CheckLimit("计件工资") = False Then
                        FrmTree2 = New Frm公共_树型资料
                        FrmTree2.Text = e.Link.Text
                        FrmTree2.ShowDialog()
                    End If
                Case "工价"
                    If CheckLimit("计件工资") = False Then
                        FrmRate工价 = New Frm工资管理_工价设置
                        FrmRate工价.ShowDialog()
                    End If
                Case "工资条", "工资发放表", "工资汇总表", "工资统计表", "工资配款表", "银行代发表", "职员台账", "职员台账汇总表"
                    If CheckLimit("工资报表") = False Then
                        ' All eight pay reports share one default instance, and the title written
                        ' here is the only thing that differs between them.
                        Frm工资管理_工资报表.Text = e.Link.Text
                        Frm工资管理_工资报表.MdiParent = FrmMdi
                        Frm工资管理_工资报表.Show()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '出纳管理基础资料菜单
    Private Sub 出纳管理_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 出纳管理.LinkClick
        Dim FrmCashBook As Frm出纳管理账表
        Dim FrmLstBase As Frm公共_基础资料
        Dim FrmCash As Frm出纳管理账表
        Try
            Select Case e.Link.Text
                Case "账户管理"
                    If CheckLimit("账户管理") = False Then
                        ' 账户管理 has its own CheckLimit key and opens a new account-book window
                        ' titled 出纳初始数据 instead of the link text.
                        FrmCashBook = New Frm出纳管理账表
                        FrmCashBook.MdiParent = FrmMdi
                        FrmCashBook.Text = "出纳初始数据"
                        FrmCashBook.Show()
                    End If
                ' These two link texts also appear in the financial menu. Here they are gated by
                ' 出纳管理基础资料 but open the same list dialog.
                Case "凭证字", "结算方式"
                    If CheckLimit("出纳管理基础资料") = False Then
                        FrmLstBase = New Frm公共_基础资料
                        FrmLstBase.Text = e.Link.Text
                        FrmLstBase.ShowDialog()
                    End If
                Case "现金日报表", "银行对账日报表", "银行存款日报表", "资金月报表", "银行存款余额调节表", "长期未达账"
                    If CheckLimit("出纳账表") = False Then
                        ' A new instance is made per click, so several cash reports can be open as
                        ' MDI children at once, unlike the default-instance reports above.
                        FrmCash = New Frm出纳管理账表
                        FrmCash.MdiParent = FrmMdi
                        FrmCash.Text = e.Link.Text
                        FrmCash.Show()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' RowSel is the selected row of MySelItem. Rows 0 to 6 each map to one module panel, and any
    ''' other value changes nothing but the border set below.
    ''' </summary>
    Private Sub Myselitem_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySelItem.RowColChange
        Dim TopicLink As C1.Win.C1Command.C1TopicLink
        Try
            ' The left border is restored first because case 6 removes it, so selecting any other
            ' row brings it back.
            FrmMdi.当前功能.BorderSides = ToolStripStatusLabelBorderSides.Left
            Select Case MySelItem.RowSel
                Case 0 '财务处理
                    Panel1.Visible = True
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = False
                    Panel5.Visible = False
                    Panel6.Visible = False
                    Panel7.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_1
                    FrmMdi.当前功能.Text = "财务处理："
                    ' ExecuteScalar reads the first column of the first row of 账套设置, so the status
                    ' bar shows the period stored in that row.
                    Cmd = New OleDbCommand("SELECT 财务处理当前期间 FROM 账套设置", FrmLogin.SystemCon)
                    FrmMdi.当前期间.Text = Cmd.ExecuteScalar
                Case 1 '固定资产
                    Panel2.Visible = True
                    Panel1.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = False
                    Panel5.Visible = False
                    Panel6.Visible = False
                    Panel7.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_2
                    FrmMdi.当前功能.Text = "固定资产："
                    Cmd = New OleDbCommand("SELECT 固定资产当前期间 FROM 账套设置", FrmLogin.SystemCon)
                    FrmMdi.当前期间.Text = Cmd.ExecuteScalar
                Case 2 '工资管理
                    Panel3.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel4.Visible = False
                    Panel5.Visible = False
                    Panel6.Visible = False
                    Panel7.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_3
                    FrmMdi.当前功能.Text = "工资管理："
                    Cmd = New OleDbCommand("SELECT 工资管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
                    FrmMdi.当前期间.Text = Cmd.ExecuteScalar
                Case 3 '报表系统
                    Panel4.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel5.Visible = False
                    Panel6.Visible = False
                    Panel7.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_4
                    Dim MyTpge1 As C1.Win.C1Command.C1TopicPage = 报表.Pages(0)
                    Dim MyTpge2 As C1.Win.C1Command.C1TopicPage = 报表.Pages(1)
                    MyTpge1.Links.Clear()
                    MyTpge2.Links.Clear()
                    '首先要清空主题栏的项目，不然会重复
                    Cmd = New OleDbCommand("SELECT 所属窗体,报表名称 FROM 报表", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        TopicLink = New C1.Win.C1Command.C1TopicLink
                        TopicLink.Text = Myreader("报表名称")
                        If Myreader("所属窗体") = "报表系统" Then
                            MyTpge1.Links.Add(TopicLink)
                        Else
                            MyTpge2.Links.Add(TopicLink)
                        End If
                        ' Removing before adding keeps exactly one subscription however many rows
                        ' are read or how often this row is selected, because RemoveHandler on a
                        ' handler that is not attached does nothing. With an empty 报表 table the
                        ' loop never runs, so this pass attaches nothing.
                        RemoveHandler 报表.LinkClick, AddressOf LinkLbl_LinkClick
                        AddHandler 报表.LinkClick, AddressOf LinkLbl_LinkClick
                    End While
                    ' The reader is closed before the period query below reuses the connection.
                    Myreader.Close()
                    ' The report system shows the financial-processing label and period rather
                    ' than a label of its own.
                    FrmMdi.当前功能.Text = "财务处理："
                    Cmd = New OleDbCommand("SELECT 财务处理当前期间 FROM 账套设置", FrmLogin.SystemCon)
                    FrmMdi.当前期间.Text = Cmd.ExecuteScalar
                Case 4 '出纳管理
                    Panel5.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = False
                    Panel6.Visible = False
                    Panel7.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_5
                    FrmMdi.当前功能.Text = "出纳管理："
                    Cmd = New OleDbCommand("SELECT 出纳管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
                    FrmMdi.当前期间.Text = Cmd.ExecuteScalar
                Case 5 '初始化
                    Panel6.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = False
                    Panel5.Visible = False
                    Panel7.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_6
                    FrmMdi.当前功能.Text = "初始化："
                    Cmd = New OleDbCommand("SELECT 启用期间 FROM 账套设置", FrmLogin.SystemCon)
                    FrmMdi.当前期间.Text = Cmd.ExecuteScalar
                Case 6 '系统设置
                    Panel7.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = False
                    Panel5.Visible = False
                    Panel6.Visible = False
                    MySelItem.BackgroundImage = My.Resources.B_7
                    ' System settings has no period, so both labels are blanked and the border
                    ' removed until another row is chosen.
                    FrmMdi.当前功能.Text = ""
                    FrmMdi.当前期间.Text = ""
                    FrmMdi.当前功能.BorderSides = ToolStripStatusLabelBorderSides.None
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '报表菜单
    Private Sub LinkLbl_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs)
        Try
            Frm报表_主窗体.Text = e.Link.Text
            Frm报表_主窗体.MdiParent = FrmMdi
            Frm报表_主窗体.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only closes started by the user are cancelled, so the close box and Alt+F4 leave
            ' this form open. Closes for other reasons, such as an application exit or Windows
            ' shutdown, still go through.
            If e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
