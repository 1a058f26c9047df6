' Lets the user step through the rows of MxTable, with MxRowSel as the shared current-row index.
' The four navigation commands change MxRowSel and then call KmSel. KmSel enables or disables the
' navigation and continuous print/preview buttons for that index, then calls AddMx. Any exception
' is shown in a message box.
Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    '科目选择
    Private Sub KmSel()
        Try
            Me.最前.Enabled = True
            Me.上一.Enabled = True
            Me.下一.Enabled = True
            Me.最后.Enabled = True
            Me.连续打印.Enabled = True
            Me.连续预览.Enabled = True

            If MxRowSel = 0 Then
                Me.最前.Enabled = False
                Me.上一.Enabled = False
            End If

            ' With a single row, index 0 is also the last row, so all four navigation buttons end
            ' up disabled.
            If MxRowSel = MxTable.Rows.Count - 1 Then
                Me.下一.Enabled = False
                Me.最后.Enabled = False
            End If

            ' Continuous print and preview stay enabled only when there are at least two rows.
            If MxTable.Rows.Count <= 1 Then
                Me.连续打印.Enabled = False
                Me.连续预览.Enabled = False
            End If

            AddMx()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '科目选择
    Private Sub 选择_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 最前.Click, 上一.Click, 下一.Click, 最后.Click
        Try
            Select Case e.CallerLink.Command.Name
                Case "最前"
                    MxRowSel = 0
                Case "上一"
                    ' Nothing here bounds the index; it relies on KmSel having disabled this
                    ' button at row 0.
                    MxRowSel -= 1
                Case "下一"
                    MxRowSel += 1
                Case "最后"
                    MxRowSel = MxTable.Rows.Count - 1
            End Select
            KmSel()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
