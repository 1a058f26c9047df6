Imports System.Data.OleDb

' The filter of 总分类账, 数量金额总账 and 科目余额表 (the caller sets Text to the report's name before
' ShowDialog): 起始期间..终止期间 from 启用期间 to the later of the last voucher period and the current
' period, 起始科目..终止科目 (empty: the lowest and the highest code), 科目级别 and 包括未过账凭证.
Partial Public Class Frm财务处理_总账过滤
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm总账过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            Cmd = New OleDbCommand("SELECT MAX(科目级别) FROM 会计科目", FrmLogin.SystemCon)
            If Not IsDBNull(Cmd.ExecuteScalar) Then 科目级别.Maximum = Cmd.ExecuteScalar
            期间选择框.设期间范围(起始期间, 终止期间)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始科目.ModalButtonClick, 终止科目.ModalButtonClick
        选科目(sender)
    End Sub

    ''' <summary>Puts the account picked in the chart into the box's Text (the account boxes of this filter, 明细账过滤 and 多栏式明细账).</summary>
    Friend Shared Sub 选科目(ByVal 科目 As Object)
        Dim FrmChart As Frm财务处理_会计科目
        Try
            FrmChart = New Frm财务处理_会计科目
            If FrmChart.ShowDialog = Windows.Forms.DialogResult.OK And FrmChart.TreeView1.SelectedNode IsNot Nothing Then
                科目.text = FrmChart.TreeView1.SelectedNode.Name
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If 范围有误(起始期间, 终止期间, 起始科目, 终止科目) Then Exit Sub
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>True (with a message) when 起始期间 is after 终止期间; an empty 起始科目/终止科目 becomes the lowest/highest
    ''' account code (this filter and 明细账过滤).</summary>
    Friend Shared Function 范围有误(ByVal 起始期间 As 期间选择框, ByVal 终止期间 As 期间选择框, ByVal 起始科目 As Control, ByVal 终止科目 As Control) As Boolean
        If Format(起始期间.Value, "yyyyMM") > Format(终止期间.Value, "yyyyMM") Then
            MsgBox("起始期间不能大于终止期间！", MsgBoxStyle.Exclamation)
            Return True
        End If
        Dim Cmd As New OleDbCommand("SELECT MIN(科目代码) FROM 会计科目", FrmLogin.SystemCon)
        If 起始科目.Text = "" Then 起始科目.Text = Cmd.ExecuteScalar.ToString
        Cmd = New OleDbCommand("SELECT MAX(科目代码) FROM 会计科目", FrmLogin.SystemCon)
        If 终止科目.Text = "" Then 终止科目.Text = Cmd.ExecuteScalar.ToString
        Return False
    End Function
End Class
