Imports System.Data.OleDb

' The filter of 总分类账, 数量金额总账 and 科目余额表 (the caller sets Text to the report's name before
' ShowDialog): 起始期间..终止期间 from 启用期间 to the later of the last voucher period and the current
' period, 起始科目..终止科目 (empty: the lowest and the highest code), 科目级别 and 包括未过账凭证.
Partial Public Class Frm财务处理_总账过滤
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm总账过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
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
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
