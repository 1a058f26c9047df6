' Draws accounting vouchers onto printed pages and handles focus and visibility events for the
' voucher entry controls. Pd_PrintPage stacks zs vouchers per sheet, taking tms grid rows per
' voucher from C1FlexGrid1 and header and sign-off text from the form's controls. It advances the
' form-level PageNo between successive calls. It reports the last page printed to the preview
' form. The quantity-accounting panel reads its decimal-place formats from the 账套设置 table each
' time it becomes visible.
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "打印程序......"
    Private Sub Pd_PrintPage(ByVal sender As Object, _
                            ByVal e As PrintPageEventArgs)
        ' Static, so the 9-point font is created on the first call and reused for every later page
        ' instead of being rebuilt per page.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        ' When a page range is printed and the counter is still below its start, it jumps straight
        ' to FromPage, e.g. PageNo 1 and FromPage 3 give 1 + 3 - 1 = 3. After that PageNo is no
        ' longer below FromPage, so later pages are not shifted again.
        If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And _
            e.PageSettings.PrinterSettings.FromPage > Me.PageNo Then
            Me.PageNo += e.PageSettings.PrinterSettings.FromPage - 1
        End If
        Dim I As Short
        For I = 0 To zs - 1
            ' Skips empty slots on the last sheet once all ItemCount vouchers have been drawn.
            If I + (Me.PageNo - 1) * zs < Me.ItemCount Then
                e.Graphics.DrawString(FrmMdi.单位名称.Text, _
                        Font9, Brushes.Black, _
                        New Rectangle(e.PageSettings.Margins.Left, _
                                        e.PageSettings.Margins.Top + I * Me.ItemHeight, _
                                        e.MarginBounds.Width, 20), CenterAlign)
                e.Graphics.DrawString("记  账  凭  证", _
                                New Font("黑体", 18, FontStyle.Bold), Brushes.Black, _
                                New Rectangle(e.PageSettings.Margins.Left, _
                                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 20, _
                                                e.MarginBounds.Width, 30), CenterAlign)
                e.Graphics.DrawLine(LinePen, _
                                    CSng(e.MarginBounds.Width / 2 - 90 + e.PageSettings.Margins.Left), _
                                    e.PageSettings.Margins.Top + I * Me.ItemHeight + 46, _
                                    CSng(e.MarginBounds.Width / 2 + 90 + e.PageSettings.Margins.Left), _
                                    e.PageSettings.Margins.Top + I * Me.ItemHeight + 46)
                e.Graphics.DrawLine(LinePen, _
                                    CSng(e.MarginBounds.Width / 2 - 90 + e.PageSettings.Margins.Left), _
                                    e.PageSettings.Margins.Top + I * Me.ItemHeight + 48, _
                                    CSng(e.MarginBounds.Width / 2 + 90 + e.PageSettings.Margins.Left), _
                                    e.PageSettings.Margins.Top + I * Me.ItemHeight + 48)
                ' Turns the visibility of Lblzh into a void stamp, drawn right-aligned on the
                ' title line, or into an empty string when the label is hidden.
                e.Graphics.DrawString(Me.Lblzh.Visible.ToString.Replace("True", "作  废").Replace("False", ""), _
                                New Font("黑体", 18, FontStyle.Bold), Brushes.Black, _
                                New Rectangle(e.PageSettings.Margins.Left, _
                                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 20, _
                                                e.MarginBounds.Width, 30), RightAlign)
                e.Graphics.DrawString("附单据" + Me.附单据.Value.ToString + "张", _
                                Font9, Brushes.Black, _
                                New Rectangle(e.PageSettings.Margins.Left, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 70, _
                                e.MarginBounds.Width, 20), LeftAlign)
                e.Graphics.DrawString(Me.日期.Text, Font9, Brushes.Black, _
                                New Rectangle(e.PageSettings.Margins.Left, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 70, _
                                e.MarginBounds.Width, 20), CenterAlign)
                ' The suffix is this voucher's 1-based position over the number of vouchers the
                ' grid needs, rounded up. E.g. 12 grid rows with tms = 5 gives a total of
                ' Ceiling(2.4) = 3.
                e.Graphics.DrawString(Me.凭证字.Text + "字第" + 凭证号.Value.ToString + "号(" & I + 1 + (Me.PageNo - 1) * zs & "/" + Math.Ceiling(Me.C1FlexGrid1.Rows.Count / tms).ToString + ")", _
                                Font9, Brushes.Black, _
                                New Rectangle(e.PageSettings.Margins.Left, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 70, _
                                e.MarginBounds.Width, 20), RightAlign)


                ' Column header row starts 90 px into the band. Each column's x is Margins.Left
                ' plus the widths of the columns to its left, in the order zy, kjkm, jf, df.
                e.Graphics.DrawRectangle(LinePen, _
                        New Rectangle(e.PageSettings.Margins.Left, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            zy, hg))
                e.Graphics.DrawRectangle(LinePen, _
                        New Rectangle(e.PageSettings.Margins.Left + zy, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            kjkm, hg))
                e.Graphics.DrawRectangle(LinePen, _
                        New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            jf, hg))
                e.Graphics.DrawRectangle(LinePen, _
                        New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            df, hg))

                e.Graphics.DrawString("摘    要", New Font("宋体", 9, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            zy, hg), CenterAlign)
                e.Graphics.DrawString("会计科目", New Font("宋体", 9, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            kjkm, hg), CenterAlign)
                e.Graphics.DrawString("借方金额", New Font("宋体", 9, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            jf, hg), CenterAlign)
                e.Graphics.DrawString("贷方金额", New Font("宋体", 9, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90, _
                            df, hg), CenterAlign)

                Dim J As Short
                ' Grid row for line J of voucher v is J + v * tms - 1. E.g. tms = 5, v = 1, J = 1
                ' gives row 5, so voucher 1 shows rows 5 to 9.
                For J = 1 To tms
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, _
                        e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                        zy, hg))
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy, _
                        e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                        kjkm, hg))
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, _
                        e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                        jf, hg))
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, _
                        e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                        df, hg))
                    ' Equivalent to row index < Rows.Count, so the last voucher gets empty boxes
                    ' instead of reading past the grid.
                    If J + (I + (Me.PageNo - 1) * zs) * tms <= Me.C1FlexGrid1.Rows.Count Then
                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(J + (I + (Me.PageNo - 1) * zs) * tms - 1, 0), _
                                    Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                                zy, hg), LeftAlign)
                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(J + (I + (Me.PageNo - 1) * zs) * tms - 1, 1), _
                                    Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                                kjkm, hg), LeftAlign)
                        ' The debit and credit columns (2 and 3) are divided by 100 before
                        ' formatting, e.g. 123456 prints as 1,234.56. Empty cells are skipped so
                        ' Format never receives a blank string.
                        If Me.C1FlexGrid1.GetDataDisplay(J + (I + (Me.PageNo - 1) * zs) * tms - 1, 2) <> "" Then e.Graphics.DrawString(Format(Me.C1FlexGrid1.GetDataDisplay(J + (I + (Me.PageNo - 1) * zs) * tms - 1, 2) / 100, "###,##0.00"), _
                                    Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                                jf, hg), RightAlign)
                        If Me.C1FlexGrid1.GetDataDisplay(J + (I + (Me.PageNo - 1) * zs) * tms - 1, 3) <> "" Then e.Graphics.DrawString(Format(Me.C1FlexGrid1.GetDataDisplay(J + (I + (Me.PageNo - 1) * zs) * tms - 1, 3) / 100, "###,##0.00"), _
                                    Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + J * hg, _
                                df, hg), RightAlign)
                    End If
                Next

                ' Totals row sits one row below the last line; its first box spans both the
                ' summary and account columns.
                e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1) * hg, _
                            zy + kjkm, hg))
                e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1) * hg, _
                            jf, hg))
                e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, _
                            e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1) * hg, _
                            df, hg))
                ' Only the very last voucher prints 合计 with the JFsum and DFsum values. These are
                ' the form's totals for the whole entry, so they appear once at the end.
                If I + 1 + (Me.PageNo - 1) * zs = ItemCount Then
                    e.Graphics.DrawString("合        计", _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1) * hg, _
                                zy + kjkm, hg), CenterAlign)
                    If JFsum.Text <> "" Then e.Graphics.DrawString(Format(JFsum.Text / 100, "###,##0.00"), _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1) * hg, _
                                jf, hg), RightAlign)
                    If DFsum.Text <> "" Then e.Graphics.DrawString(Format(DFsum.Text / 100, "###,##0.00"), _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1) * hg, _
                                df, hg), RightAlign)
                Else
                    ' Every other voucher gets a SpaceLine struck through the middle of the empty
                    ' totals row, at tms + 1.5 rows.
                    e.Graphics.DrawLine(SpaceLine, e.PageSettings.Margins.Left, CSng(e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1.5) * hg), e.PageSettings.Margins.Left + e.MarginBounds.Width, CSng(e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 1.5) * hg))   '表格
                End If

                ' Sign-off row lies below the totals row and is split into five equal fifths of
                ' the margin width, at offsets 0, 0.2, 0.4, 0.6 and 0.8. Reviewer, bookkeeper and
                ' preparer names come from the Lblsh, Lblgz and Lblzd labels.
                e.Graphics.DrawString("主管：", _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 2) * hg, _
                                e.MarginBounds.Width / 5, 30), LeftAlign)
                e.Graphics.DrawString("出纳：", _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + e.MarginBounds.Width * 0.2, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 2) * hg, _
                                e.MarginBounds.Width / 5, 30), LeftAlign)
                e.Graphics.DrawString("复核：" + Me.Lblsh.Text, _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + e.MarginBounds.Width * 0.4, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 2) * hg, _
                                e.MarginBounds.Width / 5, 30), LeftAlign)
                e.Graphics.DrawString("记账：" + Me.Lblgz.Text, _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + e.MarginBounds.Width * 0.6, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 2) * hg, _
                                e.MarginBounds.Width / 5, 30), LeftAlign)
                e.Graphics.DrawString("制单：" + Me.Lblzd.Text, _
                                Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + e.MarginBounds.Width * 0.8, _
                                e.PageSettings.Margins.Top + I * Me.ItemHeight + 90 + (tms + 2) * hg, _
                                e.MarginBounds.Width / 5, 30), LeftAlign)
                ' Outer frame starts 2 px above and left of the header row, with height (tms + 2)
                ' * hg + 4. It therefore encloses the header, the tms lines and the totals row
                ' with a 2 px margin.
                e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left - 2, _
                        e.PageSettings.Margins.Top + I * Me.ItemHeight + 88, _
                        CShort(CShort(zy + kjkm) + jf) + df + 4, (tms + 2) * hg + 4))   '表格
                ' When Pline is -1, a SpaceLine is drawn across the full page width below each
                ' voucher as a separator between stacked vouchers.
                If Pline = -1 Then
                    e.Graphics.DrawLine(SpaceLine, 0, 2 * e.PageSettings.Margins.Top + I * Me.ItemHeight + 120 + (tms + 2) * hg, e.PageBounds.Width, 2 * e.PageSettings.Margins.Top + I * Me.ItemHeight + 120 + (tms + 2) * hg)
                End If
            End If
        Next

        ' Ends the job at the last page, or at ToPage when a range was chosen, and writes the
        ' final page number to the preview form. Otherwise PageNo is advanced so the next
        ' PrintPage call draws the following sheet.
        If True = (PageNo >= PageCount) Then
            Me.Frm打印预览.PageCount.Text = Me.PageNo
            e.HasMorePages = False
        ElseIf True = (e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And _
            e.PageSettings.PrinterSettings.ToPage <= Me.PageNo) Then
            Me.Frm打印预览.PageCount.Text = Me.PageNo
            e.HasMorePages = False
        ElseIf True = (PageNo < PageCount) Then
            e.HasMorePages = True
            ' Incremented only here and in the FromPage jump above, so PageNo is the state shared
            ' by successive PrintPage calls.
            Me.PageNo += 1
        End If
    End Sub
#End Region

    Private Sub 结算类科目_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles 结算方式.GotFocus, 结算号.GotFocus, 单价.GotFocus, 数量.GotFocus, 结算日期.GotFocus
        Try
            ' Entering any settlement, quantity or price field hides MyCursor behind other
            ' controls and stops Timer1. Any exception is shown to the user instead of propagating
            ' out of the focus event.
            MyCursor.SendToBack()
            Timer1.Enabled = False
        Catch err As Exception
            MsgBox(err.Message)
        End Try
    End Sub

    Private Sub 数量金额核算_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数量金额核算.VisibleChanged
        Try
            ' Reloads the formats each time the panel is shown, so changes to 账套设置 apply without
            ' reopening the form.
            If 数量金额核算.Visible = True Then
                Cmd = New OleDbCommand("SELECT 数量格式,单价格式 FROM 账套设置", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                Try
                    ' Decimal places are the characters after the point, computed as Len minus the
                    ' 1-based position of the dot. E.g. "0.000" gives 5 - 2 = 3. With no dot,
                    ' IndexOf returns -1, the position string "0" is replaced by the length, and
                    ' "0000" gives 4 - 4 = 0. With several rows, the last one read wins.
                    While Myreader.Read
                        数量.DecimalPlaces = Len(Myreader.Item("数量格式")) - (Myreader.Item("数量格式").IndexOf(".") + 1).ToString.Replace("0", Len(Myreader.Item("数量格式")))
                        单价.DecimalPlaces = Len(Myreader.Item("单价格式")) - (Myreader.Item("单价格式").IndexOf(".") + 1).ToString.Replace("0", Len(Myreader.Item("单价格式")))
                    End While
                Finally
                    ' Closed in Finally so the shared Myreader is released even when a format
                    ' value fails to convert.
                    Myreader.Close()
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.GotFocus, 单价.Enter, 数量.Enter
        ' The grid and the 单价 and 数量 editors all pass their window handle to
        ' FrmMdi.ChangeControlIme on focus. The handle is read through late binding on sender.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

End Class
