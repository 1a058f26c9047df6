' Fills the voucher-type and preparer drop-downs from the database on load. Choosing a voucher
' type then presets the number range to that type's lowest and highest voucher number between the
' two dates. Both handlers reuse the shared Cmd and Myreader fields on FrmLogin's connection.
Imports System.Data.OleDb
Public Class Frm引入日记账
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub 凭证字_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 凭证字.SelectedIndexChanged
        Try
            起始凭证号.Enabled = 凭证字.SelectedIndex <> 0
            终止凭证号.Enabled = 凭证字.SelectedIndex <> 0
            If 凭证字.Text = "<全部>" Then
                起始凭证号.Value = 0
                终止凭证号.Value = 0
            Else
                ' IIF turns a NULL MIN or MAX (no matching vouchers) into 0, so an empty period
                ' gives 0 to 0; vouchers 3 through 17 give 3 and 17.
                Cmd = New OleDbCommand("SELECT IIF(MIN(凭证号)>0,MIN(凭证号),0) AS 起始凭证号,IIF(MAX(凭证号)>0,MAX(凭证号),0) AS 终止凭证号 FROM 记账凭证 WHERE 凭证字=? AND 日期 BETWEEN ? AND ?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("凭证字", 凭证字.Text)
                ' OleDb binds parameters by position, so the three additions must stay in the
                ' order of the ? marks.
                Cmd.Parameters.Add("起始日期", OleDbType.Date).Value = 起始日期.Value.Date
                Cmd.Parameters.Add("终止日期", OleDbType.Date).Value = 终止日期.Value.Date
                Myreader = Cmd.ExecuteReader
                Do While Myreader.Read
                    起始凭证号.Value = CDec(Myreader("起始凭证号"))
                    终止凭证号.Value = CDec(Myreader("终止凭证号"))
                Loop
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm引入日记账_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                凭证字.Items.Add(Myreader("项目名称"))
            Loop
            ' The reader is closed before SelectedIndex is set, because that assignment fires the
            ' change handler, which reuses Myreader.
            Myreader.Close()
            凭证字.SelectedIndex = 0

            Cmd = New OleDbCommand("SELECT DISTINCT 制单人 FROM 记账凭证", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                制单人.Items.Add(Myreader("制单人"))
            Loop
            Myreader.Close()
            制单人.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
