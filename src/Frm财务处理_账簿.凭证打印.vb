' Prints accounting vouchers from the rows of C1FlexGrid1, one page per PrintPage call, stacking
' zs voucher sheets of ItemHeight each down the page. Form-level fields carry state between calls:
' RowSel is the next grid row to print, RowBegin and RowEnd bound the current voucher's grid rows,
' ItemNo numbers sheets within that voucher and PageNo counts pages. A voucher is a run of rows
' sharing 顺序号 in MyTable, whose row N-1 lines up with grid row N. Each sheet holds at most tms
' detail lines, so long vouchers spill onto further sheets, and a new voucher always starts on a
' fresh sheet. The handler only advances these fields and never initialises them.
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Each sheet is laid out from Margins.Top + Item * ItemHeight: unit name at 0, title at 20,
    ''' attachments/date/number at 70, column headings at 90, detail line Itm at 90 + Itm * Hg,
    ''' totals at 90 + (tms + 1) * Hg and signatures at 90 + (tms + 2) * Hg; columns run left to
    ''' right with widths zy, kjkm, jf and df.
    ''' </summary>
    Private Sub PzPd_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' Static locals are created on the first call and reused for every later page.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        Static Font9Bold As New Font("宋体", 9, FontStyle.Bold)
        Static Font18Bold As New Font("黑体", 18, FontStyle.Bold)
        Try
            Dim Item As Short

            For Item = 0 To zs - 1
                ' Once every grid row has been printed, the remaining slots on the page stay
                ' blank, though ItemNo still advances below.
                If RowSel <= C1FlexGrid1.Rows.Count - 1 Then
                    ''单位名称
                    e.Graphics.DrawString(FrmMdi.单位名称.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight, (e.MarginBounds).Width, 20), CenterAlign)
                    ''记账凭证
                    e.Graphics.DrawString("记  账  凭  证", Font18Bold, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 20, (e.MarginBounds).Width, 30), CenterAlign)
                    ' These two lines, two units apart and 180 wide, centred on the margin area,
                    ' form a double underline beneath the title.
                    e.Graphics.DrawLine(LinePen, CSng((e.MarginBounds).Width / 2 - 90 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + Item * ItemHeight + 46, CSng((e.MarginBounds).Width / 2 + 90 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + Item * ItemHeight + 46)
                    e.Graphics.DrawLine(LinePen, CSng((e.MarginBounds).Width / 2 - 90 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + Item * ItemHeight + 48, CSng((e.MarginBounds).Width / 2 + 90 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + Item * ItemHeight + 48)
                    ''右侧部分
                    e.Graphics.DrawString(C1FlexGrid1.Rows(RowBegin).Item("作废").ToString.Replace("√", "作  废"), Font18Bold, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 20, (e.MarginBounds).Width, 30), RightAlign)
                    e.Graphics.DrawString("附单据" & C1FlexGrid1.Rows(RowBegin).Item("附件数").ToString & "张", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 70, (e.MarginBounds).Width, 20), LeftAlign)
                    e.Graphics.DrawString(Format(CDate(C1FlexGrid1.Rows(RowBegin).Item("日期")), "yyyy年MM月dd日"), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 70, (e.MarginBounds).Width, 20), CenterAlign)

                    Dim BeginEqual As Boolean
                    Dim I As Short
                    For I = RowBegin To C1FlexGrid1.Rows.Count - 1
                        BeginEqual = True
                        ' BeginEqual is always True, so each test reduces to its bracketed
                        ' condition. The scan stops at the grid's last row or where the next
                        ' MyTable row has a different 顺序号, making RowEnd the voucher's last grid
                        ' row; e.g. RowBegin = 3 with 顺序号 changing between table rows 4 and 5
                        ' gives RowEnd = 5.
                        If BeginEqual = (I = C1FlexGrid1.Rows.Count - 1) Then
                            RowEnd = I
                            Exit For
                        ElseIf BeginEqual = (MyTable.Rows(I - 1).Item("顺序号") <> MyTable.Rows(I).Item("顺序号")) Then
                            RowEnd = I
                            Exit For
                        End If
                    Next I
                    ' Grid row RowBegin maps to table row RowBegin - 1, as in the scan above. The
                    ' sheet count is a ceiling: RowEnd - RowBegin + 1 = 6 lines with tms = 5 gives 2.
                    e.Graphics.DrawString(MyTable.Rows(RowBegin - 1).Item("凭证字").ToString & "字第" & MyTable.Rows(RowBegin - 1).Item("凭证号").ToString & "号(" & ItemNo.ToString & "/" & Ceiling((RowEnd - RowBegin + 1) / tms).ToString & ")", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 70, (e.MarginBounds).Width, 20), RightAlign)

                    '总盒子
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + 0, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1) * Hg, zy + kjkm, hg))
                    ''借方
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + 0, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1) * Hg, jf, hg))
                    ''贷方
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1) * Hg, df, hg))
                    ' Totals appear only on the voucher's final sheet, and they sum the whole
                    ' voucher from RowBegin to RowEnd, not just this sheet. With 7 lines and tms =
                    ' 5, sheet 1 gets the line across the total row and sheet 2 gets the totals.
                    If ItemNo = Ceiling((RowEnd - RowBegin + 1) / tms) Then
                        e.Graphics.DrawString("合        计", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1) * Hg, zy + kjkm, hg), CenterAlign)
                        e.Graphics.DrawString(Format(C1FlexGrid1.Aggregate(AggregateEnum.Sum, RowBegin, C1FlexGrid1.Cols.IndexOf("借方金额"), RowEnd, C1FlexGrid1.Cols.IndexOf("借方金额")), "###,##0.00"), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1) * Hg, jf, hg), RightAlign)
                        e.Graphics.DrawString(Format(C1FlexGrid1.Aggregate(AggregateEnum.Sum, RowBegin, C1FlexGrid1.Cols.IndexOf("贷方金额"), RowEnd, C1FlexGrid1.Cols.IndexOf("贷方金额")), "###,##0.00"), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1) * Hg, df, hg), RightAlign)
                    Else
                        ''Tms 代表规定一页多少行明细的单数
                        e.Graphics.DrawLine(SpaceLine, e.PageSettings.Margins.Left, CSng(e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1.5) * Hg), e.PageSettings.Margins.Left + (e.MarginBounds).Width, CSng(e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 1.5) * Hg))
                    End If
                    ''底部部分
                    e.Graphics.DrawString("主管：", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 2) * Hg, (e.MarginBounds).Width / 5, 30), LeftAlign)
                    ' Each signature field is a fifth of the margin width, placed at 0, 0.2, 0.4,
                    ' 0.6 and 0.8 of it; 主管 and 出纳 carry no name from the grid.
                    e.Graphics.DrawString("出纳：", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + (e.MarginBounds).Width * 0.2, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 2) * Hg, (e.MarginBounds).Width / 5, 30), LeftAlign)
                    e.Graphics.DrawString("复核：" & C1FlexGrid1.Rows(RowBegin).Item("审核人").ToString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + (e.MarginBounds).Width * 0.4, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 2) * Hg, (e.MarginBounds).Width / 5, 30), LeftAlign)
                    e.Graphics.DrawString("记账：" & C1FlexGrid1.Rows(RowBegin).Item("过账人").ToString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + (e.MarginBounds).Width * 0.6, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 2) * Hg, (e.MarginBounds).Width / 5, 30), LeftAlign)
                    e.Graphics.DrawString("制单：" & C1FlexGrid1.Rows(RowBegin).Item("制单人").ToString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + (e.MarginBounds).Width * 0.8, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + (tms + 2) * Hg, (e.MarginBounds).Width / 5, 30), LeftAlign)
                    ''Draw Rectangle 外盒子
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left - 2, e.PageSettings.Margins.Top + Item * ItemHeight + 88, zy + kjkm + jf + df + 4, (tms + 2) * Hg + 4))
                    ' With Pline = -1 a separator runs across the full page width below the
                    ' signature row, offset by a second top margin.
                    If Pline = -1 Then
                        e.Graphics.DrawLine(SpaceLine, 0, 2 * e.PageSettings.Margins.Top + Item * ItemHeight + 30 + 90 + (tms + 2) * Hg, e.PageBounds.Width, 2 * e.PageSettings.Margins.Top + Item * ItemHeight + 30 + 90 + (tms + 2) * Hg)
                    End If
                    '表头部分
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 90, zy, hg))
                    '科目
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy, e.PageSettings.Margins.Top + Item * ItemHeight + 90, kjkm, hg))
                    '借方
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, e.PageSettings.Margins.Top + Item * ItemHeight + 90, jf, hg))
                    '贷方
                    e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, e.PageSettings.Margins.Top + Item * ItemHeight + 90, df, hg))

                    ' Headings are drawn into the header boxes just outlined, at the same
                    ' rectangles.
                    e.Graphics.DrawString("摘    要", Font9Bold, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 90, zy, hg), CenterAlign)
                    e.Graphics.DrawString("会计科目", Font9Bold, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy, e.PageSettings.Margins.Top + Item * ItemHeight + 90, kjkm, hg), CenterAlign)
                    e.Graphics.DrawString("借方金额", Font9Bold, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, e.PageSettings.Margins.Top + Item * ItemHeight + 90, jf, hg), CenterAlign)
                    e.Graphics.DrawString("贷方金额", Font9Bold, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, e.PageSettings.Margins.Top + Item * ItemHeight + 90, df, hg), CenterAlign)
                    ''这是明细部分
                    Dim blNewBegin As Boolean
                    ' Reset for each sheet; once set, the remaining detail slots on this sheet
                    ' stay as empty boxes so the next voucher starts on a new sheet.
                    blNewBegin = False
                    Dim Itm As Short
                    ' All tms ruled boxes are drawn whether or not data remains, so a voucher's
                    ' last sheet shows blank lines beneath its entries.
                    For Itm = 1 To tms
                        ''明细
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + 0, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, zy, hg))
                        '科目
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, kjkm, hg))
                        '借方
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, jf, hg))
                        '贷方
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, df, hg))
                        ' Lines keep filling only while grid rows remain and the current voucher
                        ' has not ended on this sheet.
                        If RowSel <= C1FlexGrid1.Rows.Count - 1 And blNewBegin = False Then
                            ' On the grid's last row there is no following row to compare against.
                            If RowSel < C1FlexGrid1.Rows.Count - 1 Then
                                ' MyTable rows RowSel - 1 and RowSel are grid rows RowSel and
                                ' RowSel + 1, so a change here means RowSel is the voucher's last
                                ' line.
                                If MyTable.Rows(RowSel - 1).Item("顺序号") <> MyTable.Rows(RowSel).Item("顺序号") Then
                                    ' RowBegin moves only after this sheet's header, totals and
                                    ' signatures are already drawn, so they still show the
                                    ' finished voucher.
                                    RowBegin = RowSel + 1
                                    ' Set to 0 because the increment after this sheet makes it 1
                                    ' for the new voucher's first sheet.
                                    ItemNo = 0
                                    blNewBegin = True
                                End If
                            End If

                            ' The current row is still printed even when it closes the voucher;
                            ' GetDataDisplay supplies the grid's formatted display text.
                            e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("摘要")), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, zy, hg), LeftAlign)
                            e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("科目代码")) & "  " & C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("科目名称")), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, kjkm, hg), LeftAlign)
                            e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("借方金额")), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, jf, hg), RightAlign)
                            e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(RowSel, C1FlexGrid1.Cols.IndexOf("贷方金额")), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + zy + kjkm + jf, e.PageSettings.Margins.Top + Item * ItemHeight + 90 + Itm * Hg, df, hg), RightAlign)
                            RowSel += 1
                        End If
                    Next Itm
                End If
                ' Counts sheets within the current voucher for the "n/total" label and the totals
                ' test.
                ItemNo += 1
            Next Item

            ' Printing ends when every row is used or, for a page range, once PageNo reaches
            ' ToPage; the preview's page count is then set to PageNo.
            If RowSel > C1FlexGrid1.Rows.Count - 1 Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False
            ElseIf e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False
            ElseIf RowSel <= C1FlexGrid1.Rows.Count - 1 Then
                ' More rows remain, so another PrintPage call follows and PageNo advances to
                ' number it.
                e.HasMorePages = True
                PageNo += 1
            End If
        Catch ex As Exception
            ' Any failure, such as a 日期 value CDate cannot convert, is shown as a message;
            ' HasMorePages is set only at the end of the Try block, so an earlier exception leaves
            ' it at its default and printing stops.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
