' Normalizes the selected grid cell through ChangeKm when focus leaves column 1, and on 新增 numbers
' a fresh voucher and fetches the next sequence number.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub C1FlexGrid1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Leave
        Try
            If C1FlexGrid1.Col = 1 Then
                Dim S As String
                S = ChangeKm(C1FlexGrid1.GetDataDisplay(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel))
                ' Writes back only if ChangeKm altered the displayed text.
                If S <> C1FlexGrid1.GetDataDisplay(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel) Then
                    C1FlexGrid1(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel) = S
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Try
            凭证号.Value = CheckMax(Format(日期.Value, "yyyy.MM"), 凭证字.Text) + 1
            ClearData()
            Cmd = New OleDb.OleDbCommand("SELECT MAX(顺序号) FROM 记账凭证", FrmLogin.SystemCon)
            ' On an empty table MAX yields DBNull and NoID stays unchanged.
            If Not IsDBNull(Cmd.ExecuteScalar) Then NoID = Cmd.ExecuteScalar + 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
