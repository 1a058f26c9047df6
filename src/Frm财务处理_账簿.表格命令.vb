' Command handlers for a ledger grid form. They freeze grid columns, switch voucher actions on or
' off from the marks on the selected row, clear audit marks on the filtered vouchers, and open a
' detail ledger for the selected account. The bulk audit clear reuses the clause held in
' Frm凭证过滤.SQLresult and then calls AddFlex to reload the grid. The detail ledger is a second
' instance of this same form class. It takes its period range, level and include-unposted setting
' from Frm总账过滤, and its account code from the selected row or the nearest row above it.
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Drawing.Printing

Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "声明窗体变量"
#End Region

    Private Sub 冻结列_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Try
            Dim x As String
            ' The current frozen count is the default, so accepting the prompt unchanged keeps it
            ' and an empty reply exits. Non-numeric text makes CDbl throw, which is caught below
            ' and shown as a message.
            x = InputBox("冻结列：", , C1FlexGrid1.Cols.Frozen)
            If x = "" Then Exit Sub
            ' A fractional reply such as "2.6" passes this check, and CInt rounds it to 3 frozen
            ' columns.
            If CDbl(x) < 0 Then Exit Sub
            C1FlexGrid1.Cols.Frozen = CInt(x)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub C1FlexGrid1_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Select Case True
                Case Me.Text = "会计分录序时簿"
                    ' Walks upward from the selected row to the nearest row that has a date, so
                    ' selecting a continuation line uses the marks on that dated row.
                    For RowSel As Integer = C1FlexGrid1.RowSel To 1 Step -1
                        If Not IsDBNull(C1FlexGrid1.Rows(RowSel).Item("日期")) Then
                            Me.审核.Enabled = False
                            Me.销章.Enabled = False
                            Me.恢复.Enabled = False
                            Me.作废.Enabled = False
                            Me.删除.Enabled = False
                            Me.反过账.Enabled = False
                            ' Order matters: posted takes precedence over voided, and voided over
                            ' audited. Only the first matching mark enables its actions, and every
                            ' other action stays disabled.
                            Select Case True
                                Case C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("过账")) = "√"
                                    Me.反过账.Enabled = True
                                Case C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("作废")) = "√"
                                    Me.恢复.Enabled = True
                                    Me.删除.Enabled = True
                                Case C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("审核")) = "√"
                                    Me.销章.Enabled = True
                                Case Else
                                    Me.审核.Enabled = True
                                    Me.作废.Enabled = True
                            End Select
                            Exit For
                        End If
                    Next
                Case 凭证查看.Visible = True
                    Select Case True
                        Case C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("凭证字号") = ""
                            凭证查看.Enabled = False
                        Case Else
                            凭证查看.Enabled = True
                    End Select
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 凭证查看_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 凭证查看.Click
        C1FlexGrid1_DoubleClick(sender, e)
    End Sub

    Private Sub 全部销章_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 全部销章.Click
        '序时账专用
        Try
            '清除审核标志
            Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 审核人='',审核标志=FALSE " & Frm凭证过滤.SQLresult, FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 明细账_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 明细账.Click
        Try
            ' Only one detail ledger window may be open, so clicking again while one exists does
            ' nothing.
            For Each FR As Form In My.Application.OpenForms
                If FR.Text = "明细分类账" Then Exit Sub
            Next
            Dim Frm明细账 As New Frm财务处理_账簿
            Frm明细账.BeginDate = Frm总账过滤.起始期间.Text
            Frm明细账.EndDate = Frm总账过滤.终止期间.Text
            ' If no row at or above the selection has an account code, BeginKm and EndKm are left
            ' unset.
            For I As Integer = C1FlexGrid1.RowSel To 1 Step -1
                If C1FlexGrid1.Rows(I).Item("科目代码").ToString <> "" Then
                    Frm明细账.BeginKm = C1FlexGrid1.Rows(I).Item("科目代码").ToString
                    Frm明细账.EndKm = C1FlexGrid1.Rows(I).Item("科目代码").ToString
                    Exit For
                End If
            Next
            Frm明细账.Kmjb = Frm总账过滤.科目级别.Value.ToString
            Frm明细账.KmCheck = Frm总账过滤.包括未过账凭证.Checked.ToString
            Frm明细账.过滤.Enabled = False
            ' Hiding this button also stops the new form's RowColChange from reaching its
            ' voucher-view branch.
            Frm明细账.凭证查看.Visible = False
            Frm明细账.MdiParent = FrmMdi
            Frm明细账.Text = "明细分类账"
            Frm明细账.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
