' Loads the single settings row of the account set into the form on load, lets the user pick a
' backup folder, and writes the edited values back with one UPDATE when OK is clicked. Loading and
' saving both use the shared FrmLogin.SystemCon connection. The quantity and price format strings
' are turned into decimal-place counts on load and rebuilt from those counts on save.
Imports System.Math
Public Class Frm系统管理_账套设置
    Dim cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Friend CreatAcc As String
    Private Sub Frm账套设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 科目结构 shows the level-1 code length, then how many digits each of levels 2 to 6 adds,
        ' then the total in parentheses; cumulative lengths 4,6,8,10,12,14 give "4 - 2 - 2 - 2 - 2
        ' - 2 (14)".
        cmd = New OleDb.OleDbCommand("SELECT 账套设置.*,((SELECT CSTR(科目长度) FROM 科目级别 WHERE 科目级别=1)+' - '+(SELECT CSTR(科目长度-(SELECT 科目长度 FROM 科目级别 WHERE 科目级别=1)) FROM 科目级别 WHERE 科目级别=2)+' - '+(SELECT CSTR(科目长度-(SELECT 科目长度 FROM 科目级别 WHERE 科目级别=2)) FROM 科目级别 WHERE 科目级别=3)+' - '+(SELECT CSTR(科目长度-(SELECT 科目长度 FROM 科目级别 WHERE 科目级别=3)) FROM 科目级别 WHERE 科目级别=4)+' - '+(SELECT CSTR(科目长度-(SELECT 科目长度 FROM 科目级别 WHERE 科目级别=4)) FROM 科目级别 WHERE 科目级别=5)+' - '+(SELECT CSTR(科目长度-(SELECT 科目长度 FROM 科目级别 WHERE 科目级别=5)) FROM 科目级别 WHERE 科目级别=6)+ ' ('+(SELECT CSTR(科目长度) FROM 科目级别 WHERE 科目级别=6)+')') AS 科目结构 FROM 账套设置", FrmLogin.SystemCon)
        Myreader = cmd.ExecuteReader
        Try
            ' If several rows come back, the last row's values stay in the controls. The
            ' decimal-place counts are the string length minus the position after the dot:
            ' "#,##0.00" gives 8-6=2. For "#,##0" the position is 0, which the Replace turns into
            ' the length, so 5-5=0.
            While Myreader.Read
                单位名称.Text = Myreader("单位名称")
                会计制度.Text = Myreader("所属行业")
                科目结构.Text = Myreader("科目结构")
                启用期间.Text = Myreader("启用期间")
                开户银行.Text = Myreader("开户银行")
                银行账号.Text = Myreader("银行账号")
                地址.Text = Myreader("地址")
                电话.Text = Myreader("电话")
                财务处理当前期间.Text = Myreader("财务处理当前期间")
                本年利润科目.Value = Myreader("本年利润科目")
                利润分配科目.Value = Myreader("利润分配科目")
                数量小数位.Value = Strings.Len(Myreader("数量格式")) - (Myreader("数量格式").IndexOf(".") + 1).ToString.Replace("0", Strings.Len(Myreader("数量格式")))
                单价小数位.Value = Strings.Len(Myreader("单价格式")) - (Myreader("单价格式").IndexOf(".") + 1).ToString.Replace("0", Strings.Len(Myreader("单价格式")))
                保存后立即新增.Checked = Myreader("保存后立即新增")
                结账前备份.Checked = Myreader("结账前备份")
                凭证过账前必须审核.Checked = Myreader("凭证过账前必须审核")
                不允许跨年度反结账.Checked = Myreader("不允许跨年度反结账")
                不允许手工修改凭证号.Checked = Myreader("不允许手工修改凭证号")
                打印前保存凭证.Checked = Myreader("打印前保存凭证")
                固定资产当前期间.Text = Myreader("固定资产当前期间")
                工资管理当前期间.Text = Myreader("工资管理当前期间")
                出纳管理当前期间.Text = Myreader("出纳管理当前期间")
                固定资产减值准备科目.Value = Myreader("固定资产减值准备科目")
                允许从总账引入日记账.Checked = Myreader("允许从总账引入日记账")

                备份计划间隔.Value = Myreader("备份周期")
                退出提醒备份.Checked = Myreader("退出提醒备份")
                备份路径.Text = Myreader("备份路径")

            End While
        Finally
            ' Closing the reader in Finally frees the connection for later commands even when one
            ' of the assignments above throws.
            Myreader.Close()
        End Try
    End Sub


    Private Sub 备份路径_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 备份路径.ModalButtonClick
        Try
            Dim Fbd As New FolderBrowserDialog
            Fbd.Description = "选择备份路径"
            ' The dialog opens at the path already entered.
            Fbd.SelectedPath = 备份路径.Text
            If Fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                备份路径.Text = Fbd.SelectedPath
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub 单位名称_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单位名称.Enter
        Try
            ' Runs when this field gets focus, passing the field's window handle.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' A blank unit name stops the save and leaves the form open.
            If 单位名称.Text = "" Then MsgBox("单位名称不能为空！", MsgBoxStyle.Exclamation) : Exit Sub
            ' OleDb fills ? placeholders by position, so the parameters below must be added in
            ' this order; their names are ignored. The format rebuilt from a count of 2 is
            ' "#,##0.00", and from 0 it is "#,##0", which the load parse reads back. Check boxes
            ' go in as True/False literals, and with no WHERE every row is updated.
            cmd = New OleDb.OleDbCommand("UPDATE 账套设置 SET 单位名称=?,开户银行=?,银行账号=?,地址=?,电话=?,本年利润科目=?,利润分配科目=?,数量格式='" & ("#,##0." & StrDup(CInt(数量小数位.Value), "0")).TrimEnd(New Char() {"."c}) & "',单价格式='" & ("#,##0." & StrDup(CInt(单价小数位.Value), "0")).TrimEnd(New Char() {"."c}) & "',保存后立即新增=" & 保存后立即新增.Checked.ToString & ",结账前备份=" & 结账前备份.Checked.ToString & ",凭证过账前必须审核=" & 凭证过账前必须审核.Checked.ToString & ",不允许跨年度反结账=" & 不允许跨年度反结账.Checked.ToString & ",不允许手工修改凭证号=" & 不允许手工修改凭证号.Checked.ToString & ",打印前保存凭证=" & 打印前保存凭证.Checked.ToString & ",固定资产减值准备科目=?,允许从总账引入日记账=" & 允许从总账引入日记账.Checked.ToString & ", 备份周期=" & 备份计划间隔.Value.ToString & ", 备份路径=?,退出提醒备份=" & 退出提醒备份.Checked.ToString, FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("@单位名称", 单位名称.Text)
            cmd.Parameters.AddWithValue("@开户银行", 开户银行.Text)
            cmd.Parameters.AddWithValue("@银行账号", 银行账号.Text)
            cmd.Parameters.AddWithValue("@地址", 地址.Text)
            cmd.Parameters.AddWithValue("@电话", 电话.Text)
            cmd.Parameters.AddWithValue("@本年利润科目", 本年利润科目.Value.ToString)
            cmd.Parameters.AddWithValue("@利润分配科目", 利润分配科目.Value.ToString)
            cmd.Parameters.AddWithValue("@固定资产减值准备科目", 固定资产减值准备科目.Value.ToString)
            cmd.Parameters.AddWithValue("@备份路径", 备份路径.Text)
            cmd.ExecuteNonQuery()
            ' Setting DialogResult closes the modal form with OK.
            DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        Catch ex As Exception
            ' On any failure the message is shown and the form stays open without a result.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
