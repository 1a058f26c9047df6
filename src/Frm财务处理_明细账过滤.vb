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
        Dim 起始, 当前, 终止 As Date
        Try
            Cmd = New OleDbCommand("SELECT MAX(科目级别) FROM 会计科目", FrmLogin.SystemCon)
            If Not IsDBNull(Cmd.ExecuteScalar) Then 科目级别.Maximum = Cmd.ExecuteScalar
            Cmd = New OleDbCommand("SELECT 启用期间,财务处理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                起始 = CDate(Myreader("启用期间"))
                当前 = CDate(Myreader("财务处理当前期间"))
            End While
            Myreader.Close()
            终止 = 当前
            ' 会计期间 is the number yyyy.MM (October is 2008.1).
            Cmd = New OleDbCommand("SELECT MAX(会计期间) FROM 记账凭证", FrmLogin.SystemCon)
            If Not IsDBNull(Cmd.ExecuteScalar) Then
                Dim 末期 As Double = Cmd.ExecuteScalar
                If DateSerial(Int(末期), Math.Round((末期 - Int(末期)) * 100), 1) > 终止 Then 终止 = DateSerial(Int(末期), Math.Round((末期 - Int(末期)) * 100), 1)
            End If
            凭证字.Items.Clear()
            凭证字.Items.Add("<全部>")
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                凭证字.Items.Add(Myreader("项目名称"))
            End While
            Myreader.Close()
            凭证字.SelectedIndex = 0
            For Each 期间 As DateTimePicker In New DateTimePicker() {起始期间, 终止期间}
                期间.MinDate = DateTimePicker.MinimumDateTime
                期间.MaxDate = DateTimePicker.MaximumDateTime
                期间.Value = 当前
                期间.MinDate = 起始
                期间.MaxDate = 终止
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始科目.ModalButtonClick, 终止科目.ModalButtonClick
        Dim FrmChart As Frm财务处理_会计科目
        Try
            FrmChart = New Frm财务处理_会计科目
            If FrmChart.ShowDialog = Windows.Forms.DialogResult.OK And FrmChart.TreeView1.SelectedNode IsNot Nothing Then
                sender.text = FrmChart.TreeView1.SelectedNode.Name
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If Format(起始期间.Value, "yyyyMM") > Format(终止期间.Value, "yyyyMM") Then
                MsgBox("起始期间不能大于终止期间！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New OleDbCommand("SELECT MIN(科目代码) FROM 会计科目", FrmLogin.SystemCon)
            If 起始科目.Text = "" Then 起始科目.Text = Cmd.ExecuteScalar.ToString
            Cmd = New OleDbCommand("SELECT MAX(科目代码) FROM 会计科目", FrmLogin.SystemCon)
            If 终止科目.Text = "" Then 终止科目.Text = Cmd.ExecuteScalar.ToString
            SQLresult = ""
            If 凭证字.Text <> "<全部>" Then SQLresult &= " AND 凭证字='" & 凭证字.Text.Replace("'", "''") & "'"
            If 摘要.Text <> "" Then SQLresult &= " AND 摘要 LIKE '%" & 摘要.Text.Replace("'", "''") & "%'"
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
