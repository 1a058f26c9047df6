' The print preview of every window: the caller puts its PrintDocument into
' PrintPreviewControl1.Document; the document's last PrintPage writes the number of pages into
' PageCount, which the caller reads back as the highest page to print. 打印 returns OK (the caller
' goes on to its print dialog), 关闭 returns Cancel. Mono's control leaves its preview PrintController
' on the document; closing gives the document a standard one back, so that the caller's Print()
' goes to the printer.
Partial Public Class Frm打印预览
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub Frm打印预览_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The control runs the document on its first paint; do it now so that PageCount is known.
            PrintPreviewControl1.Refresh()
            显示比例.SelectedIndex = 0
            页码.Text = (PrintPreviewControl1.StartPage + 1).ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm打印预览_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If PrintPreviewControl1.Document IsNot Nothing Then PrintPreviewControl1.Document.PrintController = New Printing.StandardPrintController
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 翻页_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFirst.Click, BtnPrev.Click, BtnNext.Click, BtnLast.Click
        Try
            Dim Last As Integer = Math.Max(CInt(PageCount.Text) - 1, 0)
            Select Case sender.Name
                Case "BtnFirst"
                    PrintPreviewControl1.StartPage = 0
                Case "BtnPrev"
                    PrintPreviewControl1.StartPage = Math.Max(PrintPreviewControl1.StartPage - 1, 0)
                Case "BtnNext"
                    PrintPreviewControl1.StartPage = Math.Min(PrintPreviewControl1.StartPage + 1, Last)
                Case "BtnLast"
                    PrintPreviewControl1.StartPage = Last
            End Select
            页码.Text = (PrintPreviewControl1.StartPage + 1).ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 显示比例_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 显示比例.SelectedIndexChanged
        Try
            If 显示比例.Text = "整页" Then
                PrintPreviewControl1.AutoZoom = True
            Else
                PrintPreviewControl1.Zoom = CInt(显示比例.Text.Replace("%", "")) / 100
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
