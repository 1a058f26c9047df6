Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports C1.C1Excel
Imports Microsoft.VisualBasic
Imports C1.Win.C1Command

Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    ''' <summary>
    ''' Two batch commands for accounting vouchers: one checks the operator's audit permission in
    ''' the system login table and, if it is granted, shows the report form and runs this form's
    ''' Timer1_Tick on that form's timer; the other clears the posting marks on vouchers and then
    ''' calls AddFlex.
    ''' </summary>
    Private Sub 全部审核_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 全部审核.Click
        Try
            Cmd = New OleDbCommand("SELECT 凭证审核 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@用户名称", FrmMdi.操作员.Text)

            ' A missing user row returns Nothing, which equals False here, so it is also refused.
            If Cmd.ExecuteScalar = False Then
                MsgBox("用户""" & FrmMdi.操作员.Text & """没有审核权限！", MsgBoxStyle.Information)
                Exit Sub
            End If

            Frm公共_报告.Show()
            Frm公共_报告.Timer1.Enabled = True
            ' The tick work runs on the report form's timer, not on this form's timer.
            AddHandler Frm公共_报告.Timer1.Tick, AddressOf Timer1_Tick
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 全部反过账_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 全部反过账.Click
        Try

            ' The filter form's SQLresult text is appended, so it alone decides which vouchers are
            ' reset.
            Cmd = New OleDbCommand("UPDATE 记账凭证 SET 过账人='',过账标志=FALSE " & Frm凭证过滤.SQLresult, FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
 
End Class
