Imports System.Data.OleDb
Imports System.Drawing.Printing

' The handlers of 记账凭证 that its commands and Load name but no code had: 审核, 套打设置, 页面设置,
' 关闭, 借贷方切换, the 结算/数量金额 panels written back into the current line, the 结算方式 list,
' and the renumbering when 日期 or 凭证字 changes.
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ' The panel below the grid shows the hidden 结算/数量 columns of the current line; what is typed
    ' there goes back into that line (保存 reads the line).
    Private Sub 辅助项目_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 结算方式.LostFocus, 结算号.LostFocus, 结算日期.LostFocus, 数量.LostFocus, 单价.LostFocus
        Try
            If C1FlexGrid1.Row < 0 Then Exit Sub
            If 结算类科目.Visible Then
                C1FlexGrid1.Rows(C1FlexGrid1.Row)("结算方式") = 结算方式.Text
                C1FlexGrid1.Rows(C1FlexGrid1.Row)("结算号") = 结算号.Text
                C1FlexGrid1.Rows(C1FlexGrid1.Row)("结算日期") = 结算日期.Value
            ElseIf 数量金额核算.Visible Then
                C1FlexGrid1.Rows(C1FlexGrid1.Row)("数量") = 数量.Value
                C1FlexGrid1.Rows(C1FlexGrid1.Row)("单价") = 单价.Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 结算方式_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 结算方式.DropDown
        Try
            结算方式.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 结算方式 ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                结算方式.Items.Add(Myreader("项目名称"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' A new voucher takes the next number of its period and 凭证字 (as 新增 does).
    Private Sub 日期_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            凭证号.Value = CheckMax(Format(日期.Value, "yyyy.MM"), 凭证字.Text) + 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 凭证字_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        日期_ValueChanged(sender, e)
    End Sub

    Private Sub 审核_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 审核.Click
        Try
            Cmd = New OleDbCommand("SELECT 凭证审核 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
            If Cmd.ExecuteScalar = False Then
                MsgBox("用户""" & FrmMdi.操作员.Text & """没有审核权限！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Lblzd.Text = FrmMdi.操作员.Text Then
                MsgBox("制单人与审核人不能同一人！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New OleDbCommand("UPDATE 记账凭证 SET 审核人=?,审核标志=TRUE WHERE 顺序号=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
            Cmd.Parameters.AddWithValue("?", NoID)
            Cmd.ExecuteNonQuery()
            Lblsh.Text = FrmMdi.操作员.Text
            审核.Enabled = False
            DlgResult = True
            MsgBox("审核成功！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 套打设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 套打设置.Click
        Try
            Dim FrmTD As New Frm财务处理_套打设置
            FrmTD.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' The 页面设置 row of this window (所属窗体 = Me.Text), in millimetres as 预览 reads it.
    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        窗口打印.页面设置(Me.Text)
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    ' Moves the current line's amount to the other side, with its colour (the sign).
    Private Sub 借贷方切换_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 借贷方切换.Click
        Try
            If C1FlexGrid1.Row < 0 Then Exit Sub
            If Not C1FlexGrid1.Rows(C1FlexGrid1.Row).AllowEditing Then Exit Sub
            Dim R As Integer = C1FlexGrid1.Row
            Dim 借方 As Object = C1FlexGrid1(R, 2)
            Dim 借方颜色 As Color = C1FlexGrid1.GetCellStyleDisplay(R, 2).ForeColor
            C1FlexGrid1(R, 2) = C1FlexGrid1(R, 3)
            C1FlexGrid1.GetCellRange(R, 2).StyleNew.ForeColor = C1FlexGrid1.GetCellStyleDisplay(R, 3).ForeColor
            C1FlexGrid1(R, 3) = 借方
            C1FlexGrid1.GetCellRange(R, 3).StyleNew.ForeColor = 借方颜色
            SumAccount()
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
