' The progress and report window of the long jobs (全部审核, 导入): the caller shows the default
' instance, enables Timer1 and hands it a Tick handler that does the work, writing the log into
' RichTextBox1 and the progress into ProgressBar1 and Lbl_Pro; at the end it stops Timer1 and
' enables BtnCancel, which closes the window.
Partial Public Class Frm公共_报告
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
