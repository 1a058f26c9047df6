' Runs the main form's panel of clickable menu labels: hovering colours and underlines a label,
' leaving restores it, and clicking dispatches on the label's Name to an accounting, fixed-asset,
' payroll, cashier, report or ledger-maintenance action. Most click branches first call CheckLimit
' with a permission key and go on only when it returns False. Some branches show a modal dialog
' owned by the click; others attach a form to FrmMdi as an MDI child, either a new instance or a
' reused default instance whose Text selects its mode. The ledger-level actions (create, restore,
' compact, enable) also work through FrmLogin's shared SystemCon connection, its login list, or a
' fresh call to FrmMain_Load.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports C1.C1Zip
Partial Public Class FrmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Shared by every menu label. Because sender is typed Object, ForeColor and Font are bound at
    ''' run time, so any control added to this Handles list must expose both. MouseMove fires on
    ''' each pixel moved, so a new Font is created only when the label is not yet underlined.
    ''' </summary>
    Private Sub LinkLbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 出纳结账.MouseMove, 凭证管理.MouseMove, 凭证录入.MouseMove, 期末结账.MouseMove, 凭证过账.MouseMove, 结转损益.MouseMove, 自动转账.MouseMove, 计提折旧.MouseMove, 固定资产变动.MouseMove, 固定资产增加.MouseMove, 银行对账.MouseMove, 现金盘点.MouseMove, 银行对账单.MouseMove, 银行日记账.MouseMove, 现金日记账.MouseMove, 报表分析.MouseMove, 报表系统.MouseMove, 工资公式.MouseMove, 月末处理.MouseMove, 计件工资.MouseMove, 工资录入.MouseMove, 工资项目.MouseMove, 新建账套.MouseMove, 在线升级.MouseMove, 账套备份.MouseMove, 账套整理.MouseMove, 账套恢复.MouseMove, 账套设置.MouseMove, 修改密码.MouseMove, 用户管理.MouseMove, 会计科目.MouseMove, 启用账套.MouseMove, 初始数据.MouseMove, 工作量管理.MouseMove, 固定资产结账.MouseMove
        Try
            sender.ForeColor = Color.DarkOrange
            If Not sender.Font.Underline Then sender.Font = New Font("宋体", 10.5, FontStyle.Underline)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Undoes LinkLbl_MouseMove for the same set of labels, so its Handles list must be kept in
    ''' step with that one. The font family and size match the hover font, so only the underline and
    ''' colour change. A new regular Font is built on every leave, whatever the current style.
    ''' </summary>
    Private Sub LinkLbl_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles 工作量管理.MouseLeave, 出纳结账.MouseLeave, 固定资产增加.MouseLeave, 凭证管理.MouseLeave, 凭证录入.MouseLeave, 期末结账.MouseLeave, 凭证过账.MouseLeave, 结转损益.MouseLeave, 自动转账.MouseLeave, 固定资产变动.MouseLeave, 计提折旧.MouseLeave, 银行对账.MouseLeave, 现金盘点.MouseLeave, 银行对账单.MouseLeave, 银行日记账.MouseLeave, 现金日记账.MouseLeave, 报表分析.MouseLeave, 报表系统.MouseLeave, 工资公式.MouseLeave, 月末处理.MouseLeave, 计件工资.MouseLeave, 工资录入.MouseLeave, 工资项目.MouseLeave, 新建账套.MouseLeave, 在线升级.MouseLeave, 账套备份.MouseLeave, 账套整理.MouseLeave, 账套恢复.MouseLeave, 账套设置.MouseLeave, 修改密码.MouseLeave, 用户管理.MouseLeave, 会计科目.MouseLeave, 启用账套.MouseLeave, 初始数据.MouseLeave, 固定资产结账.MouseLeave
        Try
            sender.ForeColor = SystemColors.ControlText
            sender.Font = New Font("宋体", 10.5, FontStyle.Regular)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Any exception raised in any branch lands in the single Catch at the end, is shown as a
    ''' message, and the click ends.
    ''' </summary>
    Private Sub LinkLbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 出纳结账.Click, 凭证管理.Click, 凭证录入.Click, 期末结账.Click, 凭证过账.Click, 结转损益.Click, 自动转账.Click, 计提折旧.Click, 固定资产变动.Click, 固定资产增加.Click, 银行对账.Click, 现金盘点.Click, 银行对账单.Click, 银行日记账.Click, 现金日记账.Click, 报表分析.Click, 报表系统.Click, 工资公式.Click, 月末处理.Click, 计件工资.Click, 工资录入.Click, 工资项目.Click, 新建账套.Click, 在线升级.Click, 账套备份.Click, 账套整理.Click, 账套恢复.Click, 账套设置.Click, 修改密码.Click, 用户管理.Click, 会计科目.Click, 启用账套.Click, 初始数据.Click, 工作量管理.Click, 固定资产结账.Click
        Try
            ' Name is read late-bound, and each Case string must equal a control's Name exactly. A
            ' label whose Name matches no Case is ignored.
            Select Case sender.name
                Case "凭证录入"
                    If CheckLimit("凭证录入") = False Then
                        Dim FrmFRR As New Frm财务处理_记账凭证
                        FrmFRR.ShowDialog()
                    End If
                Case "凭证管理"
                    ' The permission key here is 凭证查询, not the label's own name.
                    If CheckLimit("凭证查询") = False Then
                        ' Cmd is not declared locally, so this assignment replaces whatever
                        ' command that variable held before. The query runs on FrmLogin's shared
                        ' connection.
                        Cmd = New OleDbCommand("SELECT COUNT(ID) FROM 记账凭证", FrmLogin.SystemCon)
                        ' The count comes back as Object and is compared late-bound. With zero
                        ' vouchers the book window is never opened and the warning below is shown
                        ' instead.
                        If Cmd.ExecuteScalar > 0 Then
                            ' The default form instance is reused, so a second click brings back
                            ' the same window instead of opening another.
                            ' The window builds its report only when first shown, so another report gets a new window.
                            If Frm财务处理_账簿.Visible And Frm财务处理_账簿.Text <> "会计分录序时簿" Then Frm财务处理_账簿.Close()
                            Frm财务处理_账簿.MdiParent = FrmMdi
                            Frm财务处理_账簿.Text = "会计分录序时簿"
                            Frm财务处理_账簿.Show()
                        Else
                            MsgBox("系统检测到尚末录入任何凭证，请录入凭证后再操作！", MsgBoxStyle.Exclamation)
                        End If
                    End If

                Case "凭证过账"
                    If CheckLimit("凭证过账") = False Then
                        Dim PZGZ As New Frm财务处理_凭证过账
                        PZGZ.ShowDialog()
                    End If
                Case "自动转账"
                    ' 自动转账 and 结转损益 reuse the 凭证过账 permission key rather than keys of their own.
                    If CheckLimit("凭证过账") = False Then
                        Dim FrmZI As New Frm财务处理_自动转账
                        FrmZI.ShowDialog()
                    End If
                Case "结转损益"
                    If CheckLimit("凭证过账") = False Then
                        Dim FrmZI As New Frm财务处理_结转损益
                        FrmZI.ShowDialog()
                    End If
                Case "期末结账"
                    If CheckLimit("期末结账") = False Then
                        Dim FrmJZ As New Frm财务处理_期末结账
                        FrmJZ.ShowDialog()
                    End If

                Case "固定资产增加"
                    If CheckLimit("固定资产增加") = False Then
                        ' The addition and change entries share one default form instance, and
                        ' only the Text set here tells them apart. Clicking the other label while
                        ' the window is open retitles the same window rather than opening a second
                        ' one.
                        Frm固定资产_固定资产管理.MdiParent = FrmMdi
                        Frm固定资产_固定资产管理.Text = "固定资产增加"
                        Frm固定资产_固定资产管理.Show()
                    End If
                Case "固定资产变动"
                    If CheckLimit("固定资产变动") = False Then
                        Frm固定资产_固定资产管理.MdiParent = FrmMdi
                        Frm固定资产_固定资产管理.Text = "固定资产变动"
                        Frm固定资产_固定资产管理.Show()
                    End If

                Case "工作量管理"
                    If CheckLimit("工作量管理") = False Then
                        Frm固定资产_工作量管理.MdiParent = FrmMdi
                        Frm固定资产_工作量管理.Show()
                    End If
                Case "计提折旧"
                    If CheckLimit("计提折旧") = False Then
                        Dim FrmZJ As New Frm固定资产_计提折旧
                        FrmZJ.ShowDialog()
                    End If
                Case "固定资产结账"
                    If CheckLimit("固定资产结账") = False Then
                        Dim FrmJZ As New Frm固定资产_结账
                        FrmJZ.ShowDialog()
                    End If

                Case "工资项目"
                    If CheckLimit("工资项目") = False Then
                        Dim FrmXM As New Frm工资管理_工资项目
                        FrmXM.ShowDialog()
                    End If
                Case "工资公式"
                    If CheckLimit("工资公式") = False Then
                        Dim FrmGS As New Frm工资管理_工资公式
                        FrmGS.ShowDialog()
                    End If
                Case "工资录入"
                    If CheckLimit("工资录入") = False Then
                        ' 工资录入 and 计件工资 share one default instance in the same way, with Text as
                        ' the mode.
                        Frm工资管理_工资录入.Text = "工资录入"
                        Frm工资管理_工资录入.MdiParent = FrmMdi
                        Frm工资管理_工资录入.Show()
                    End If
                Case "计件工资"
                    If CheckLimit("计件工资") = False Then
                        Frm工资管理_工资录入.Text = "计件工资"
                        Frm工资管理_工资录入.MdiParent = FrmMdi
                        Frm工资管理_工资录入.Show()
                    End If
                Case "月末处理"
                    If CheckLimit("月末处理") = False Then
                        Dim FrmYZ As New Frm工资管理_月末处理
                        FrmYZ.ShowDialog()

                    End If
                Case "报表系统", "报表分析"
                    ' For the report labels the permission key is the label's own Name. The same
                    ' string becomes the selector's caption.
                    If CheckLimit(sender.name) = False Then
                        Dim FrmBR As New Frm报表_选择
                        FrmBR.Text = sender.name
                        If FrmBR.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Runs only after the selector returns OK. The grid's current RowSel
                            ' row must have 报表名称 and 最后更新时间 columns: the first becomes the report
                            ' window's title and the second goes into FrmMdi's status text.
                            Frm报表_主窗体.Text = FrmBR.C1FlexGrid1.Rows(FrmBR.C1FlexGrid1.RowSel)("报表名称")
                            FrmMdi.Msg.Text = "最后更新时间：  " + FrmBR.C1FlexGrid1.Rows(FrmBR.C1FlexGrid1.RowSel)("最后更新时间")
                            Frm报表_主窗体.MdiParent = FrmMdi
                            Frm报表_主窗体.Show()
                        End If

                    End If
                Case "现金日记账", "银行日记账", "银行对账单"
                    If CheckLimit(sender.name) = False Then
                        ' A new instance on every click, so several journals or statements can be
                        ' open side by side, each titled with the label name.
                        Dim FrmCD As New Frm出纳管理账表
                        FrmCD.MdiParent = FrmMdi
                        FrmCD.Text = sender.name
                        FrmCD.Show()
                    End If

                Case "银行对账"
                    If CheckLimit("银行对账") = False Then
                        Dim FrmDZ As New Frm出纳管理_出纳对账
                        FrmDZ.MdiParent = FrmMdi
                        FrmDZ.Text = sender.name
                        FrmDZ.Show()
                    End If
                Case "现金盘点"
                    If CheckLimit("现金盘点") = False Then
                        Dim FrmPD As New Frm出纳管理_现金盘点
                        FrmPD.ShowDialog()
                    End If
                Case "出纳结账"
                    If CheckLimit("出纳结账") = False Then
                        Dim FrmJZ As New Frm出纳管理_出纳结账
                        FrmJZ.ShowDialog()
                    End If

                Case "会计科目"
                    ' Opened with no CheckLimit call; LowItem is set to True before the dialog is
                    ' shown.
                    Dim FrmKM As New Frm财务处理_会计科目
                    FrmKM.LowItem = True
                    FrmKM.ShowDialog()

                Case "新建账套"
                    ' Creating a ledger is refused unless the operator shown on FrmMdi is exactly
                    ' 系统管理员. CheckLimit is still applied after that test.
                    If FrmMdi.操作员.Text <> "系统管理员" Then
                        MsgBox("""新建账套""权限只限系统管理员拥有！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    If CheckLimit("新建账套") = False Then
                        Dim SaveDlg As New SaveFileDialog
                        SaveDlg.Title = "新建账套"
                        SaveDlg.Filter = "账套文件(*.AIS)|*.AIS"
                        SaveDlg.RestoreDirectory = True
                        SaveDlg.AddExtension = True
                        ' And is not short-circuiting, so FileName is read even when the dialog is
                        ' cancelled; cancelling leaves it empty and the branch is skipped.
                        If SaveDlg.ShowDialog = Windows.Forms.DialogResult.OK And SaveDlg.FileName.Length > 0 Then
                            Dim Frm账套名称 As New Frm系统管理_新建账套
                            ' The chosen path is passed in and read back after OK, so the value
                            ' registered is whatever the creation dialog leaves in CreatName.
                            Frm账套名称.CreatName = SaveDlg.FileName
                            If Frm账套名称.ShowDialog = Windows.Forms.DialogResult.OK Then
                                FrmLogin.Addlogin(Frm账套名称.CreatName)
                                FrmMdi.Text = "jalbelor - " & Frm账套名称.CreatName
                                ' The main form's load routine is re-run with this click's
                                ' arguments so the form reflects the newly created ledger.
                                FrmMain_Load(sender, e)
                                MySelItem.Row = 5

                            End If
                        End If
                    End If
                Case "初始数据"
                    ' Like 启用账套, 用户管理 and 修改密码, this branch has no CheckLimit call.
                    Dim Frm初始数据 As New Frm初始化_初始数据
                    Frm初始数据.MdiParent = FrmMdi
                    Frm初始数据.Text = "初始数据录入"
                    Frm初始数据.Show()
                Case "启用账套"
                    Dim FrmQY As New Frm初始化_启用账套
                    If FrmQY.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The main form is reloaded only when enabling returns OK.
                        FrmMain_Load(sender, e)
                    End If

                Case "用户管理"
                    If FrmMdi.操作员.Text <> "系统管理员" Then
                        MsgBox("""用户管理""权限只限系统管理员拥有！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    Dim FrmYH As New Frm系统管理_用户管理
                    ' The current operator's name is handed to the user manager before it opens.
                    FrmYH.ActUser = FrmMdi.操作员.Text
                    FrmYH.ShowDialog()
                Case "修改密码"
                    ' Reuses the user-editing child form for a password change: its name prompt is
                    ' relabelled as the old password and its input is masked with *.
                    Dim FrmMM As New Frm系统管理_用户管理_子项
                    FrmMM.lblusername.Text = "旧 密 码："
                    FrmMM.Text = "修改密码 - " & FrmMdi.操作员.Text
                    FrmMM.Txtname.PasswordChar = "*"
                    FrmMM.ShowDialog()
                Case "账套备份"
                    If CheckLimit("账套备份") = False Then
                        BackUpAcc()
                    End If
                Case "账套恢复"
                    If CheckLimit("账套恢复") = False Then
                        Dim C1zipini As New C1ZipFile
                        Dim OpenFileDialog As New OpenFileDialog
                        OpenFileDialog.Title = "账套恢复"
                        OpenFileDialog.Filter = "账套压缩文件(*.AIB)|*.AIB|所有文件(*.*)|*.*"
                        OpenFileDialog.RestoreDirectory = True
                        OpenFileDialog.AddExtension = True
                        Cmd = New OleDbCommand("SELECT 备份路径 FROM 账套设置", FrmLogin.SystemCon)
                        ' The backup folder from 账套设置 seeds the dialog's start folder when the
                        ' column is not DBNull. The query runs twice, once for the test and once
                        ' for the value.
                        If Not IsDBNull(Cmd.ExecuteScalar()) Then OpenFileDialog.InitialDirectory = Cmd.ExecuteScalar
                        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK And OpenFileDialog.FileName.Length > 0 Then
                            C1zipini.Open(OpenFileDialog.FileName)
                            ' The folder is normalized to end in exactly one separator (\ on Windows), so the
                            ' prefix test below cannot accept a sibling such as C:\Data2 when the
                            ' archive is in C:\Data.
                            Dim RestoreDir As String = Path.GetFullPath(Path.GetDirectoryName(OpenFileDialog.FileName)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                            ' Only the first archive entry is restored, resolved against the
                            ' archive's own folder. Example: archive C:\Data\b.AIB with entry
                            ' sub\a.AIS gives C:\Data\sub\a.AIS and passes; an entry ..\a.AIS
                            ' resolves to C:\a.AIS, fails the prefix test and is rejected.
                            Dim DBPath As String = Path.GetFullPath(Path.Combine(RestoreDir, C1zipini.Entries(0).FileName))
                            If Not DBPath.StartsWith(RestoreDir, StringComparison.OrdinalIgnoreCase) Then
                                MsgBox("账套压缩文件内容无效，无法恢复！", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                            ' Creates any subfolders named in the entry path so the extraction has
                            ' a target folder.
                            Directory.CreateDirectory(Path.GetDirectoryName(DBPath))
                            C1zipini.Entries.Extract(0, DBPath)
                            MsgBox("账套恢复至""" & DBPath & """成功！", MsgBoxStyle.Information)
                            FrmLogin.C1DropDownControl1.Value = DBPath
                            ' The restored file is set in the login drop-down and added to the
                            ' login list.
                            FrmLogin.Addlogin(DBPath)
                            ' Overwrites Login.ini in the current directory so that it holds only
                            ' the restored path.
                            My.Computer.FileSystem.WriteAllText(Directory.GetCurrentDirectory & "\Login.ini", DBPath, False)
                            FrmMdi.Text = "jalbelor - " & DBPath
                            ' The operator stays who logged in; the login window opens on the
                            ' restored ledger, as 打开账套 does, to log in as one of its users.
                            FrmLogin.TextBox1.Text = ""
                            FrmLogin.Show()
                        End If
                    End If
                Case "账套整理"
                    If CheckLimit("账套整理") = False Then
                        Dim objScope As New JRO.JetEngine
                        ' A leftover TEMP.AIS is deleted first because JetEngine.CompactDatabase
                        ' fails when its destination file already exists. TEMP.AIS is a relative
                        ' path, so it sits in the current directory.
                        If My.Computer.FileSystem.FileExists("TEMP.AIS") Then My.Computer.FileSystem.DeleteFile("TEMP.AIS")
                        ' The shared connection is closed so the ledger file is not held open
                        ' while it is compacted.
                        FrmLogin.SystemCon.Close()
                        Try
                            ' Compacts the current ledger, whose path is read from the closed
                            ' connection's DataSource, into TEMP.AIS.
                            objScope.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='DB_PASSWORD_PLACEHOLDER';Data Source=" & FrmLogin.SystemCon.DataSource, "Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='DB_PASSWORD_PLACEHOLDER';Data Source=TEMP.AIS;Jet OLEDB:Engine Type=5")
                            ' Passing True replaces the original ledger file with the compacted
                            ' copy; the temporary file is then removed.
                            My.Computer.FileSystem.CopyFile("TEMP.AIS", FrmLogin.SystemCon.DataSource, True)
                            If My.Computer.FileSystem.FileExists("TEMP.AIS") Then My.Computer.FileSystem.DeleteFile("TEMP.AIS")
                        Finally
                            ' If any step above throws, the connection is reopened here before
                            ' control reaches the Catch.
                            FrmLogin.SystemCon.Open()
                        End Try
                        ' The success message is reached only when compaction and copy both
                        ' finish; a failure goes to the outer Catch after Finally reopens the
                        ' connection.
                        MsgBox("账套整理成功！", MsgBoxStyle.Information)
                    End If
                Case "账套设置"
                    If CheckLimit("账套设置") = False Then
                        Dim FrmSZ As New Frm系统管理_账套设置
                        ' The company name on FrmMdi is refreshed from the settings dialog only on
                        ' OK.
                        If FrmSZ.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmMdi.单位名称.Text = FrmSZ.单位名称.Text
                        End If
                    End If
                Case "在线升级"
                    ' The updater is started with Wait set to False, so this handler returns at
                    ' once while it runs.
                    If CheckLimit("在线升级") = False Then Shell("在线升级.EXE", vbNormalFocus, False)
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
