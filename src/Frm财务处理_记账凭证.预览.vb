' Prints or previews the voucher through one handler for both commands. It may save pending edits
' first, sets up shared pens and string formats, and builds a PrintDocument from the page settings
' stored for this form's title. It then reads the layout settings, converting millimetres to
' hundredths of an inch. Pd_PrintPage is attached before output, and PageNo is reset to 1 before
' each pass. Preview leads to a print dialog with a page range; the print command opens a plain
' print dialog.
Imports System.Data.OleDb
Imports System.Data.Common
Imports C1.Win.C1Command

Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
            Cmd = New OleDbCommand("SELECT 打印前保存凭证 FROM 账套设置", FrmLogin.SystemCon)
            ' Because And does not short-circuit, the setting query always runs. The save prompt
            ' appears only when there are unsaved edits and the account set requires saving before
            ' printing.
            If HasChange And (Cmd.ExecuteScalar = True) Then
                If MsgBox("账套设置了打印前必须保存凭证,是否现在保存?", MsgBoxStyle.Information + vbYesNo) = vbYes Then
                    保存.PerformClick()
                Else
                    Exit Sub
                End If
            End If
            ' When CheckRow returns zero or less, nothing is previewed or printed.
            If CheckRow() > 0 Then
                ' Any earlier preview form is disposed, so each run starts with a fresh one.
                If Frm打印预览 IsNot Nothing Then Frm打印预览.Dispose()
                Frm打印预览 = New Frm打印预览
                SpaceLine.DashStyle = Drawing2D.DashStyle.Dash
                ' Separator lines are drawn as four units on, four units off.
                SpaceLine.DashPattern = New Single() {4.0F, 4.0F}
                LeftAlign.Alignment = StringAlignment.Near
                LeftAlign.LineAlignment = StringAlignment.Center
                LeftAlign.FormatFlags = StringFormatFlags.LineLimit
                RightAlign.Alignment = StringAlignment.Far
                RightAlign.LineAlignment = StringAlignment.Center
                RightAlign.FormatFlags = StringFormatFlags.LineLimit
                CenterAlign.Alignment = StringAlignment.Center
                CenterAlign.LineAlignment = StringAlignment.Center
                CenterAlign.FormatFlags = StringFormatFlags.LineLimit
                Pd = New System.Drawing.Printing.PrintDocument
                Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 where 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Myreader = Cmd.ExecuteReader
                ' If several rows match this form, the last one wins. If none match, Pd keeps its
                ' default printer, paper and margins.
                While Myreader.Read()
                    Pd.DefaultPageSettings.Landscape = Myreader("横向")
                    ' A throwaway document tests the stored printer name, so an invalid name is
                    ' never assigned to Pd.
                    Dim PrinterForms As New Printing.PrintDocument
                    PrinterForms.PrinterSettings.PrinterName = Myreader("打印机")
                    If PrinterForms.PrinterSettings.IsValid Then
                        Pd.DefaultPageSettings.PrinterSettings.PrinterName = Myreader("打印机")
                    End If
                    ' The factor 3.937 turns millimetres into hundredths of an inch, for example
                    ' 210 mm becomes CInt(826.77) = 827.
                    Pd.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize(Myreader("纸张"), CInt(Myreader("页宽") * 3.937), CInt(Myreader("页高") * 3.937))
                    Pd.DefaultPageSettings.Margins = New Printing.Margins(CInt(Myreader("左") * 3.937), CInt(Myreader("右") * 3.937), CInt(Myreader("上") * 3.937), CInt(Myreader("下") * 3.937))
                End While
                Myreader.Close()
                PageNo = 1
                Cmd = New OleDbCommand("SELECT * FROM 套打设置", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read()
                    zy = Myreader("摘要") * 3.937
                    kjkm = Myreader("会计科目") * 3.937
                    jf = Myreader("借方") * 3.937
                    df = Myreader("贷方") * 3.937
                    hg = Myreader("行高") * 3.937
                    tms = Myreader("凭证条目")
                    zs = Myreader("每页张数")
                    Pline = CInt(Myreader("打印分隔线"))
                    ' For example, 25 grid rows with 5 entries per voucher and 2 vouchers per page
                    ' give Ceiling(25/10) = 3 pages and Ceiling(25/5) = 5 vouchers.
                    PageCount = Math.Ceiling(C1FlexGrid1.Rows.Count / (tms * zs))
                    ItemCount = Math.Ceiling(C1FlexGrid1.Rows.Count / tms)
                    ItemHeight = 120 + hg * (2 + tms) + 2 * Pd.DefaultPageSettings.Margins.Top
                End While
                Myreader.Close()
                AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
                Frm打印预览.PrintPreviewControl1.Document = Pd
                ' The command name tells the preview command apart from the print command, since
                ' both share this handler.
                If (e.CallerLink.Command.Name = "预览") Then
                    If (Frm打印预览.ShowDialog = Windows.Forms.DialogResult.OK) Then
                        ' Rendering the preview advanced PageNo, so it is reset before the real
                        ' print.
                        PageNo = 1
                        Dim print As PrintDialog
                        print = New PrintDialog
                        print.Document = Pd
                        print.AllowSomePages = True
                        print.PrinterSettings.MinimumPage = 1
                        ' The page range is capped at the page count shown on the preview form.
                        print.PrinterSettings.MaximumPage = Frm打印预览.PageCount.Text
                        print.PrinterSettings.FromPage = print.PrinterSettings.MinimumPage
                        print.PrinterSettings.ToPage = print.PrinterSettings.MaximumPage
                        If print.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Pd.Print()
                        End If
                    End If
                Else
                    Dim print As PrintDialog
                    print = New PrintDialog
                    print.Document = Pd
                    If print.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Pd.Print()
                    End If
                End If
            End If
        Catch ex As Exception
            ' The shared reader is closed on failure so later commands on the connection can still
            ' run.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
