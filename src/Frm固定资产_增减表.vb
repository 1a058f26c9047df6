''' <summary>
''' 固定资产增减表和固定资产到期提示表的期间选择：一个"yyyy年MM月"的期间，默认为当前期间。
''' </summary>
Public Class Frm固定资产_增减表

    Private Sub Frm固定资产增减表_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Try
            期间.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
