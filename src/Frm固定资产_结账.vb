Imports System.Data.OleDb
''' <summary>
''' 固定资产结账：把 账套设置.固定资产当前期间 推到下一个月（反结账则退回上一个月，不早于启用期间），
''' 并同步主窗口的当前期间。
''' </summary>
Public Class Frm固定资产_结账
    Dim Cmd As OleDbCommand

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Cmd = New OleDbCommand("SELECT 固定资产当前期间 FROM 账套设置", FrmLogin.SystemCon)
            ' VB converts the stored period text to a Date; the updates below store it back as
            ' yyyy年MM月 text, one month on or one month back.
            Dim Date当前期间 As Date = Cmd.ExecuteScalar()
            If 反结账.Checked Then
                Cmd = New OleDbCommand("SELECT 启用期间 FROM 账套设置", FrmLogin.SystemCon)
                ' The reversal is refused only when it would move the period before 启用期间, so
                ' reversing down to the start period itself is allowed.
                If Date当前期间.AddMonths(-1) < CDate(Cmd.ExecuteScalar()) Then
                    MsgBox("固定资产当前期间不能小于启用期间！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("UPDATE 账套设置 SET 固定资产当前期间=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@固定资产当前期间", Format(Date当前期间.AddMonths(-1), "yyyy年MM月"))
                Cmd.ExecuteNonQuery()
                ' The main window's period gets the same value, so other forms read the new
                ' period.
                FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(-1), "yyyy年MM月")
                MsgBox("反结账成功！", MsgBoxStyle.Information)
            Else
                Cmd = New OleDbCommand("SELECT 结账前备份 FROM 账套设置", FrmLogin.SystemCon)
                ' A backup runs only when 结账前备份 is set, and it runs before the period moves.
                If Cmd.ExecuteScalar() = True Then FrmMain.BackUpAcc()
                Cmd = New OleDbCommand("UPDATE 账套设置 SET 固定资产当前期间=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@固定资产当前期间", Format(Date当前期间.AddMonths(1), "yyyy年MM月"))
                Cmd.ExecuteNonQuery()
                FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(1), "yyyy年MM月")
                MsgBox("结账成功！", MsgBoxStyle.Information)
            End If
            ' Setting DialogResult closes the dialog as OK; a refused reversal or an exception
            ' leaves it open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
