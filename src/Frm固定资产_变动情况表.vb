Public Class Frm固定资产_变动情况表

    ''' <summary>
    ''' Mono destroys a modal dialog's handles when it closes, and a DateTimePicker without a handle
    ''' gives an empty Text, while the report reads the periods' Text after the dialog: the handles
    ''' are made again before returning.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        ShowDialog = MyBase.ShowDialog()
        For Each 期间控件 As DateTimePicker In New DateTimePicker() {期间}
            Dim 句柄 As IntPtr = 期间控件.Handle
        Next
    End Function


    ''' <summary>
    ''' Defaults to the first day of the current period and the first grouping.
    ''' </summary>
    Private Sub Frm固定资产变动情况表_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Try
            期间.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month, 1)
            汇总项目.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
