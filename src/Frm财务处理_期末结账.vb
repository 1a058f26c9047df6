Imports System.Data.OleDb

''' <summary>
''' Closes or reopens the accounting period stored in 账套设置. Load only displays the current period.
''' OK reads the period again and, with 反结账 checked, moves it back one month after the start-period
''' and cross-year checks. Otherwise it requires every non-voided voucher of the period to be
''' posted, may back up first, and moves the period forward one month. Either path writes the new
''' period as "yyyy年MM月" to 账套设置 and to FrmMdi's label.
''' </summary>
Public Class Frm财务处理_期末结账
    Dim Cmd As OleDbCommand

    Private Sub Frm期末结账_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Cmd = New OleDbCommand("SELECT 财务处理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            当前期间.Text = "财务处理当前期间：" & Cmd.ExecuteScalar().ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        Try
            Cmd = New OleDbCommand("SELECT 财务处理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            ' The period is read from the table rather than the label, so the checks use the
            ' stored value.
            Dim Date当前期间 As Date = Cmd.ExecuteScalar()

            If 反结账.Checked Then
                Cmd = New OleDbCommand("SELECT 启用期间 FROM 账套设置", FrmLogin.SystemCon)
                ' Reopening may not step back past the accounting start period.
                If Date当前期间.AddMonths(-1) < CDate(Cmd.ExecuteScalar()) Then
                    MsgBox("财务处理当前期间不能小于启用期间！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' From January the previous period lies in the year before.
                Cmd = New OleDbCommand("SELECT 不允许跨年度反结账 FROM 账套设置", FrmLogin.SystemCon)
                If Cmd.ExecuteScalar() = True And Date当前期间.Month = 1 Then
                    MsgBox("账套设置不允许跨年度反结账！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                Cmd = New OleDbCommand("UPDATE 账套设置 SET 财务处理当前期间=?", FrmLogin.SystemCon)
                ' AddMonths(-1) on a January period gives December of the previous year.
                Cmd.Parameters.AddWithValue("?", Format(Date当前期间.AddMonths(-1), "yyyy年MM月"))
                Cmd.ExecuteNonQuery()

                FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(-1), "yyyy年MM月")
                MsgBox("反结账成功！", MsgBoxStyle.Information)
            Else
                ' Voided vouchers are never posted, so only the live ones must be.
                Cmd = New OleDbCommand("SELECT COUNT(ID) FROM 记账凭证 WHERE 会计期间=? AND 过账标志=FALSE AND 作废标志=FALSE", FrmLogin.SystemCon)
                ' Vouchers store the period as a number: the padded "yyyy.MM" text makes month 1
                ' end in .01 and month 10 end in .1, so the two stay distinct.
                Cmd.Parameters.AddWithValue("?", CDbl(Format(Date当前期间, "yyyy.MM")))
                If Cmd.ExecuteScalar() > 0 Then
                    MsgBox("本期还有未过账的凭证，不能结账！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                Cmd = New OleDbCommand("SELECT 结账前备份 FROM 账套设置", FrmLogin.SystemCon)
                ' The backup runs before the period is advanced, so it holds the state before
                ' closing.
                If Cmd.ExecuteScalar() = True Then FrmMain.BackUpAcc()

                Cmd = New OleDbCommand("UPDATE 账套设置 SET 财务处理当前期间=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", Format(Date当前期间.AddMonths(1), "yyyy年MM月"))
                Cmd.ExecuteNonQuery()

                FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(1), "yyyy年MM月")
                MsgBox("结账成功！", MsgBoxStyle.Information)
            End If

            ' Every failed check exits earlier and leaves the dialog open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
