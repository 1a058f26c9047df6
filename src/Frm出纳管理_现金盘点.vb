Imports System.Data.OleDb

''' <summary>
''' 现金盘点：选现金账户和盘点日期，显示现金日记账在该日终了的余额；录入实存金额即得差额
''' （正为长款，负为短款），保存记入 现金盘点。
''' </summary>
Partial Public Class Frm出纳管理_现金盘点
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm出纳管理_现金盘点_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Only enabled cash accounts are offered, each shown as "code - name". Later lines
            ' recover the code by splitting on " - ".
            Cmd = New OleDbCommand("SELECT (账户代码+' - '+账户名称) AS 账户 FROM 账户管理 WHERE 账户类别='现金' AND 启用=TRUE ORDER BY 账户代码", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                账户.Items.Add(Myreader("账户"))
            End While
            Myreader.Close()
            盘点日期.Value = Date.Today
            ' The date is set before any account is selected, so its change handler leaves early.
            ' Selecting the first account then runs the single book-balance lookup.
            If 账户.Items.Count > 0 Then 账户.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Account and date changes share this handler. 账户余额 counts only entries dated before its
    ''' cutoff, so passing the day after the count date takes in every entry on the count date
    ''' itself. The difference is then recomputed against whatever amount was already entered.
    ''' </summary>
    Private Sub 账面_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles 账户.SelectedIndexChanged, 盘点日期.ValueChanged
        Try
            If 账户.Text = "" Then Exit Sub
            账面余额.Text = Format(Frm出纳管理账表.账户余额("出纳日记账", Split(账户.Text, " - ")(0), 盘点日期.Value.Date.AddDays(1)), "#,##0.00")
            实存金额_ValueChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 实存金额_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 实存金额.ValueChanged
        Try
            ' Until a book balance is shown there is nothing to subtract from. The difference is
            ' counted cash minus book balance: counting 1,000.00 against a book 1,050.00 gives
            ' -50.00, a shortage.
            If 账面余额.Text = "" Then Exit Sub
            差额.Text = Format(CDbl(实存金额.Value) - CDbl(账面余额.Text), "#,##0.00")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If 账户.Text = "" Then
                MsgBox("请选择现金账户！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The book balance and difference are read back from their formatted text boxes, so
            ' the saved figures are the ones on screen. The counter is the operator shown in the
            ' main window.
            Cmd = New OleDbCommand("INSERT INTO 现金盘点 (账户代码,盘点日期,账面余额,实存金额,差额,盘点人) VALUES (?,?,?,?,?,?)", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@账户代码", Split(账户.Text, " - ")(0))
            Cmd.Parameters.AddWithValue("@盘点日期", 盘点日期.Value.Date)
            Cmd.Parameters.AddWithValue("@账面余额", CDbl(账面余额.Text))
            Cmd.Parameters.AddWithValue("@实存金额", CDbl(实存金额.Value))
            Cmd.Parameters.AddWithValue("@差额", CDbl(差额.Text))
            Cmd.Parameters.AddWithValue("@盘点人", FrmMdi.操作员.Text)
            Cmd.ExecuteNonQuery()
            ' The message depends on the sign of the difference. A shortage is negated so that it
            ' shows as a positive amount, e.g. -50.00 is reported as a shortage of 50.00.
            Select Case CDbl(差额.Text)
                Case 0
                    MsgBox("账实相符，盘点结果已保存！", MsgBoxStyle.Information)
                Case Is > 0
                    MsgBox("现金长款 " & 差额.Text & "，盘点结果已保存！", MsgBoxStyle.Information)
                Case Else
                    MsgBox("现金短款 " & Format(-CDbl(差额.Text), "#,##0.00") & "，盘点结果已保存！", MsgBoxStyle.Information)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
