Imports System.Data.OleDb
''' <summary>
''' 出纳结账：把 账套设置.出纳管理当前期间 推到下一个月（反结账则退回上一个月，不早于启用期间，
''' 账套设置不允许跨年度反结账时不从一月退回上年），并同步主窗口的当前期间，如 工资管理_月末处理 所做。
''' </summary>
Partial Public Class Frm出纳管理_出纳结账
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Cmd As OleDbCommand

    ''' <summary>
    ''' Closing moves the cashier period one month forward and reopening moves it one month back.
    ''' For example, a March period becomes April on closing and February on reopening. Both
    ''' branches end in the same UPDATE, so the stored period and the main window's period text
    ''' change together.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Cmd = New OleDbCommand("SELECT 出纳管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            Dim Date当前期间 As Date = Cmd.ExecuteScalar()
            Dim 新期间 As String
            If 反结账.Checked Then
                Cmd = New OleDbCommand("SELECT 启用期间 FROM 账套设置", FrmLogin.SystemCon)
                ' Reopening is refused when the month before the current period would fall before
                ' the start period, so the period never goes earlier than where the books begin.
                If Date当前期间.AddMonths(-1) < CDate(Cmd.ExecuteScalar()) Then
                    MsgBox("出纳管理当前期间不能小于启用期间！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("SELECT 不允许跨年度反结账 FROM 账套设置", FrmLogin.SystemCon)
                ' When cross-year reopening is forbidden, a January period cannot step back into
                ' December of the previous year.
                If Cmd.ExecuteScalar() = True And Date当前期间.Month = 1 Then
                    MsgBox("不允许跨年度反结账！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                新期间 = Format(Date当前期间.AddMonths(-1), "yyyy年MM月")
            Else
                Cmd = New OleDbCommand("SELECT 结账前备份 FROM 账套设置", FrmLogin.SystemCon)
                ' The backup runs before the period moves, and only on closing when the setting is
                ' on.
                If Cmd.ExecuteScalar() = True Then FrmMain.BackUpAcc()
                新期间 = Format(Date当前期间.AddMonths(1), "yyyy年MM月")
            End If
            Cmd = New OleDbCommand("UPDATE 账套设置 SET 出纳管理当前期间=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@出纳管理当前期间", 新期间)
            Cmd.ExecuteNonQuery()
            FrmMdi.当前期间.Text = 新期间
            MsgBox(IIf(反结账.Checked, "反结账成功！", "结账成功！"), MsgBoxStyle.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
