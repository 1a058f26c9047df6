' Fills the filter controls of a voucher-summary form from the accounting database, using the
' shared FrmLogin.SystemCon connection. Changing the form's Text reloads the level limit, the
' date-picker bounds and the voucher-type list, then selects the first entry, "<全部>". Choosing a
' voucher type fills the start and end voucher numbers with that type's lowest and highest numbers
' in the chosen date range, or with zeros for "<全部>". Both handlers share the Cmd and Myreader
' fields.
Imports System.Data.OleDb

Public Class Frm财务处理_凭证汇总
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
                ' MIN and MAX are Null when no voucher matches, so each IIF condition is not true
                ' and yields 0 for the numeric boxes.
                Cmd = New OleDbCommand("SELECT IIF(MIN(凭证号)>0,MIN(凭证号),0) AS 起始凭证号,IIF(MAX(凭证号)>0,MAX(凭证号),0) AS 终止凭证号 FROM 记账凭证 WHERE 凭证字=? AND 日期 BETWEEN ? AND ?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@凭证字", 凭证字.Text)
                Cmd.Parameters.AddWithValue("@起始日期", 起始日期.Value.Date)
                Cmd.Parameters.AddWithValue("@终止日期", 终止日期.Value.Date)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    起始凭证号.Value = Myreader("起始凭证号")
                    终止凭证号.Value = Myreader("终止凭证号")

                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes a reader left open when an exception skipped the Close call above.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub
    Private Sub Frm凭证汇总_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            ' The cross join feeds only aggregates. 终止期间 is whichever is later: the last voucher
            ' period, rewritten from yyyy.MM to yyyy年MM月, or the current period.
            Cmd = New OleDbCommand("SELECT MAX(会计科目.科目级别) AS 最大级别,MAX(记账凭证.会计期间) AS 终止期间1,MAX(账套设置.启用期间) AS 起始期间,MAX(账套设置.财务处理当前期间) AS 当前期间,IIF(终止期间1>FORMAT(当前期间,'yyyy.MM'),LEFT(FORMAT(终止期间1,'0000.00'),4)+'年'+RIGHT(FORMAT(终止期间1,'0000.00'),2)+'月',当前期间) AS 终止期间 FROM 会计科目,记账凭证,账套设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' DateSerial with Month + 1 and day 0 gives the month's last day. For example, month
            ' 12 becomes day 0 of month 13, which is December 31. Day 1 gives the month's first
            ' day.
            While Myreader.Read
                科目级别.Maximum = Myreader("最大级别")
                起始日期.MaxDate = DateSerial(CDate(Myreader("终止期间")).Year, CDate(Myreader("终止期间")).Month + 1, 0)
                起始日期.MinDate = DateSerial(CDate(Myreader("起始期间")).Year, CDate(Myreader("起始期间")).Month, 1)
                起始日期.Value = DateSerial(CDate(Myreader("当前期间")).Year, CDate(Myreader("当前期间")).Month, 1)
                终止日期.MaxDate = DateSerial(CDate(Myreader("终止期间")).Year, CDate(Myreader("终止期间")).Month + 1, 0)
                终止日期.MinDate = DateSerial(CDate(Myreader("起始期间")).Year, CDate(Myreader("起始期间")).Month, 1)
                终止日期.Value = DateSerial(CDate(Myreader("当前期间")).Year, CDate(Myreader("当前期间")).Month + 1, 0)
            End While
            Myreader.Close()
            范围.SelectedIndex = 0

            ' Keeps the designer's "<全部>" (index 0); the list is read again each time Text changes.
            While 凭证字.Items.Count > 1
                凭证字.Items.RemoveAt(1)
            End While
            ' Types are added after "<全部>" in 排序 order, so index 0 still means all types.
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                凭证字.Items.Add(Myreader("项目名称"))
            End While
            Myreader.Close()
            凭证字.SelectedIndex = 0
        Catch ex As Exception
            ' Errors are only shown to the user, and controls keep whatever values were set before
            ' the failure.
            MsgBox(ex.Message)
        Finally
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub
End Class
