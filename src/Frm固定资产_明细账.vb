Public Class Frm固定资产_明细账

    ''' <summary>
    ''' Mono destroys a modal dialog's handles when it closes, and a DateTimePicker without a handle
    ''' gives an empty Text, while the report reads the periods' Text after the dialog: the handles
    ''' are made again before returning.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        ShowDialog = MyBase.ShowDialog()
        For Each 期间控件 As DateTimePicker In New DateTimePicker() {起始期间, 截止期间}
            Dim 句柄 As IntPtr = 期间控件.Handle
        Next
    End Function


    ''' <summary>
    ''' Any Text change resets both months to day 1 of the current period.
    ''' </summary>
    Private Sub Frm固定资产明细账_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try

            起始期间.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month, 1)
            截止期间.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month, 1)
        Catch ex As Exception
            ' An unparsable current period leaves both months unchanged.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
