''' <summary>
''' Accepts an activation code only when it is exactly 16 characters, then closes with OK.
''' </summary>
Public Class Frm公共_激活加密狗

    Private Sub 激活_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 激活.Click
        Try
            If Len(TextBox1.Text) <> 16 Then
                MsgBox("请输入正确的16位激活码！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
