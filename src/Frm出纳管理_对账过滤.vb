' When the caption changes to anything other than its default text, presets the filter to the
' current period's month and lists the enabled bank-deposit accounts.
Imports System.Data.OleDb

Public Class Frm出纳管理_对账过滤
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm出纳对账过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            ' Day 0 of the next month resolves to the last day of the current month, and month 13
            ' rolls over into the next year.
            If Me.Text <> "Frm出纳对账过滤" Then
                起始日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month, 1)
                终止日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0)

                Cmd = New OleDbCommand("SELECT (账户代码+' - '+账户名称) AS 账户 FROM 账户管理 WHERE 账户类别='银行存款' AND 启用=TRUE", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    账户.Items.Add(Myreader("账户"))
                End While
                Myreader.Close()
                ' With no matching accounts, nothing is selected.
                If 账户.Items.Count > 0 Then 账户.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
