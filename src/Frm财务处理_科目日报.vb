' Sets the filters for an account daily report. A chart-of-accounts dialog fills either account
' box, and OK fills empty boxes with the lowest and highest account codes. A text-change handler
' reads account levels and periods to bound the level and date pickers. Option Strict Off lets
' sender.text bind late.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class Frm财务处理_科目日报
    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始科目.ModalButtonClick, 终止科目.ModalButtonClick
        Dim FrmChart As Frm财务处理_会计科目
        Try
            FrmChart = New Frm财务处理_会计科目
            If FrmChart.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The node text must begin with a 15-character, space-padded code; shorter text
                ' makes Substring throw, and the Catch shows the message.
                sender.text = FrmChart.TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(" "c)
            End If
        Catch cayex As Exception
            MsgBox(cayex.Message)
        End Try
    End Sub
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim ORS As System.Data.DataTable
        Dim OAP As System.Data.OleDb.OleDbDataAdapter
        Try
            ORS = New DataTable
            ORS.TableName = "记账凭证"
            OAP = New OleDbDataAdapter
            OAP.SelectCommand = New OleDbCommand("SELECT 科目代码 FROM 会计科目 ORDER BY 科目代码 ASC", FrmLogin.SystemCon)
            OAP.Fill(ORS)
            ' With no accounts, Rows(0) throws, so neither box is filled.
            If 起始科目.Text = "" Then 起始科目.Text = ORS.Rows(0).Item("科目代码")
            If 终止科目.Text = "" Then 终止科目.Text = ORS.Rows(ORS.Rows.Count - 1).Item("科目代码")
        Catch myex As Exception
            MsgBox(myex.Message)
        End Try
    End Sub
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub Frm账簿过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            Cmd = New OleDbCommand("SELECT MAX(会计科目.科目级别) AS 最大级别,MAX(记账凭证.会计期间) AS 终止期间1,MAX(账套设置.启用期间) AS 起始期间,MAX(账套设置.财务处理当前期间) AS 当前期间,IIF(终止期间1>FORMAT(当前期间,'yyyy.MM'),LEFT(FORMAT(终止期间1,'0000.00'),4)+'年'+RIGHT(FORMAT(终止期间1,'0000.00'),2)+'月',当前期间) AS 终止期间 FROM 会计科目,记账凭证,账套设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' The query returns one aggregate row.
            While Myreader.Read
                科目级别.Maximum = Myreader.Item("最大级别")
                日期.MaxDate = DateSerial(CDate(Myreader("终止期间")).Year, CDate(Myreader("终止期间")).Month + 1, 0)
                日期.MinDate = DateSerial(CDate(Myreader("起始期间")).Year, CDate(Myreader("起始期间")).Month, 1)
                日期.Value = DateSerial(CDate(Myreader("当前期间")).Year, CDate(Myreader("当前期间")).Month, 1)
            End While
            Myreader.Close()
        Catch myex As Exception
            MsgBox(myex.Message)
        End Try
    End Sub
End Class
