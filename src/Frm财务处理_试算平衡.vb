' Bounds the subject-level and period pickers from one aggregate query whenever the form's text
' changes.
Imports System.Data.OleDb

Public Class Frm财务处理_试算平衡
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub Frm账簿过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Try
            ' Period end is the latest voucher period shown as year年month月 when later than the
            ' current period, otherwise the current period; MAX over the cross join yields one
            ' row.
            Cmd = New OleDbCommand("SELECT MAX(会计科目.科目级别) AS 最大级别,MAX(记账凭证.会计期间) AS 终止期间1,MAX(账套设置.启用期间) AS 起始期间,MAX(账套设置.财务处理当前期间) AS 当前期间,IIF(终止期间1>FORMAT(当前期间,'yyyy.MM'),LEFT(FORMAT(终止期间1,'0000.00'),4)+'年'+RIGHT(FORMAT(终止期间1,'0000.00'),2)+'月',当前期间) AS 终止期间 FROM 会计科目,记账凭证,账套设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                科目级别.Maximum = Myreader("最大级别")
                期间.MaxDate = Myreader("终止期间")
                期间.MinDate = Myreader("起始期间")
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
