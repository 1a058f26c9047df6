Imports System.Data.OleDb

' The filter of 明细分类账 and 数量金额明细账 (the caller sets Text to the report's name before
' ShowDialog): the controls of Frm财务处理_总账过滤, and 凭证字 and 摘要 as SQLresult, the extra
' condition on 记账凭证 that the ledger appends to its WHERE clauses ("" or " AND …").
Partial Public Class Frm财务处理_明细账过滤
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Friend SQLresult As String = ""

    Private Sub Frm明细账过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            Cmd = New OleDbCommand("SELECT MAX(科目级别) FROM 会计科目", FrmLogin.SystemCon)
            If Not IsDBNull(Cmd.ExecuteScalar) Then 科目级别.Maximum = Cmd.ExecuteScalar
            凭证字.Items.Clear()
            凭证字.Items.Add("<全部>")
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                凭证字.Items.Add(Myreader("项目名称"))
            End While
            Myreader.Close()
            凭证字.SelectedIndex = 0
            期间选择框.设期间范围(起始期间, 终止期间)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始科目.ModalButtonClick, 终止科目.ModalButtonClick
        Frm财务处理_总账过滤.选科目(sender)
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If Frm财务处理_总账过滤.范围有误(起始期间, 终止期间, 起始科目, 终止科目) Then Exit Sub
            SQLresult = ""
            If 凭证字.Text <> "<全部>" Then SQLresult &= " AND 凭证字='" & 凭证字.Text.Replace("'", "''") & "'"
            If 摘要.Text <> "" Then SQLresult &= " AND 摘要 LIKE '%" & 摘要.Text.Replace("'", "''") & "%'"
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
