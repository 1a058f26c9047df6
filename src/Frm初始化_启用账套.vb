' Lets the user switch the account set between enabled and initialising. On load it reads the 启用账套
' flag from 账套设置 to preset the two options. On OK it either trial-balances 会计科目 and then sets the
' flag true, or, after confirmation, sets it false. Cmd and Myreader are shared by both handlers.
Imports System.Data.OleDb
Public Class Frm初始化_启用账套
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    Private Sub Frm启用账套_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The same flag query runs four times. With the flag true, only 反初始化 is checked and
            ' enabled; with it false, only 结束初始化 is, so the form offers just the opposite of the
            ' current state.
            Cmd = New OleDbCommand("SELECT 启用账套 FROM 账套设置", FrmLogin.SystemCon)
            反初始化.Checked = Cmd.ExecuteScalar
            反初始化.Enabled = Cmd.ExecuteScalar
            结束初始化.Checked = Not Cmd.ExecuteScalar
            结束初始化.Enabled = Not Cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If 结束初始化.Checked Then  '结束初始化操作
                ' This gives a single totals row, with 期初余额 split by 借贷方向. For example, debit
                ' openings of 500 and credit openings of 500 balance.
                Cmd = New OleDbCommand("SELECT SUM(累计借方) AS 累计借方合计,SUM(累计贷方) AS 累计贷方合计,SUM(IIF(借贷方向='借',期初余额,0)) AS 期初借方合计,SUM(IIF(借贷方向='贷',期初余额,0)) AS 期初贷方合计 FROM 会计科目", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                If Myreader("累计借方合计") = Myreader("累计贷方合计") And _
                    Myreader("期初借方合计") = Myreader("期初贷方合计") Then
                    MsgBox("试算结果平衡，开始启用新账套！", MsgBoxStyle.Information)
                    FrmMain.BackUpAcc()  '保存账套期末数据
                Else
                    MsgBox("试算结果不平衡，不能结束初始化工作！", MsgBoxStyle.Exclamation)
                    ' The reader is closed before leaving, since an open reader keeps the shared
                    ' connection busy for later commands.
                    Myreader.Close()
                    Exit Sub
                End If
                End While
                Myreader.Close()
                ' This is reached only when every row read was balanced.
                Cmd = New OleDbCommand("UPDATE 账套设置 SET 启用账套=TRUE", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                Me.DialogResult = DialogResult.OK
            Else    '反结束初始化
                If MsgBox("如果系统已经进行了期末处理，必须先反结账处理到账套启用期间后才能进行反初始化操作，否则可能造成数据生成不准确。确定进行反初始化工作吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cmd = New OleDbCommand("UPDATE 账套设置 SET 启用账套=FALSE", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        Catch ex As Exception
            ' An exception thrown during reading can leave the reader open.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
