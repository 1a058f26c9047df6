''' <summary>
''' 查找和替换：只提供输入，查找和替换由调用窗体接在 查找全部/查找下一个/替换/全部替换 的 Click 上完成
''' （见 Frm工资管理_人事档案）。调用者可用 TabControl1.TabPages.RemoveByKey("TabReplace") 去掉替换页。
''' </summary>
Public Class Frm公共_查找和替换

    Private Sub 查找内容_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F查找内容.Enter, R查找内容.Enter, R替换内容.Enter
        Try
            ' Turns the input method on for whichever of the three text boxes takes focus.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '全列替换时只用列名和替换内容
    Private Sub R全列替换_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R全列替换.CheckedChanged
        Try
            ' With 全列替换 checked, 查找内容, 精确匹配 and the single 替换 button are disabled, while 列名 is
            ' enabled.
            R列名.Enabled = R全列替换.Checked
            R查找内容.Enabled = Not R全列替换.Checked
            R精确匹配.Enabled = Not R全列替换.Checked
            替换.Enabled = Not R全列替换.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
