''' <summary>
''' 人事项目的新增/修改对话框：只收集列名和数据类型，ALTER TABLE 和 人事项目 的写入由调用者 Frm工资管理_人事项目 完成。
''' </summary>
Public Class Frm工资管理_人事项目_子项

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Writes the trimmed name back into the combo box so the caller reads it without
            ' surrounding spaces; a name made only of spaces counts as empty.
            CmbName.Text = CmbName.Text.Trim
            If CmbName.Text = "" Then
                MsgBox("项目名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If CmbLx.Text = "" Then
                MsgBox("请选择数据类型！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Setting DialogResult closes the modal dialog and reports OK; the early exits above
            ' keep it open so the user can correct the input.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CmbName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbName.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
