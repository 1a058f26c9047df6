' Prints a grid of this form page by page, drawing the grid's cells with the graphics API, and
' exports the grid to an Excel workbook or a tab-delimited text file. The page handler relies on
' form-level state that lives across calls: PageNo, RowBegin, ColBegin and NewPage. Pages are cut
' across bands of columns first, and only then down through the rows. In batch mode a finished
' table moves MxRowSel to the next row of MxTable and calls AddMx, so one print job can run
' through several tables. The export handler is independent of this state and reads the grid
' directly.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid.Util
Imports C1.C1Excel
Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm




    ''' <summary>
    ''' Called once per page. It first replays pagination for pages before FromPage without drawing
    ''' them, then draws the header block, the fixed rows, the data rows, borders and footer.
    ''' Finally it decides through e.HasMorePages whether another page follows. RowBegin and
    ''' ColBegin must be left pointing at the next page's first row and column before it returns.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Static, so the font is built once and reused for every page rather than on each call.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        Try

           
            ' When a page range is chosen, this loop steps through the pages before FromPage using
            ' the same row and column arithmetic as the drawing code below, but draws nothing. The
            ' first page drawn therefore starts at the right position and carries the right
            ' number.
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                For i As Int16 = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    Dim SkipLineHeight As Integer = 20
                    Dim SkipLineWidth As Integer = 0
                    Dim SkipRows As Integer = 0
                    NewPage = False
                    ' Rows per page exclude 140 units of height reserved for the header block and
                    ' footer; for example, a margin height of 900 gives (900-140)/20 = 38 rows.
                    ' When fewer rows remain, only those are taken. The Double result is rounded
                    ' to Integer, not truncated.
                    If Me.C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / SkipLineHeight Then
                        SkipRows = Me.C1FlexGrid1.Rows.Count - RowBegin
                    Else
                        SkipRows = (e.MarginBounds.Height - 140) / SkipLineHeight
                    End If


                    ' Hidden columns (WidthDisplay 0) take no width. The first visible column that
                    ' would overflow the margin width becomes ColBegin for the next page, so a
                    ' wide grid is split into column bands.
                    For iCol As Integer = ColBegin To Me.C1FlexGrid1.Cols.Count - 1
                        If Me.C1FlexGrid1.Cols(iCol).WidthDisplay > 0 Then
                            ' WidthDisplay is divided by 0.96 to get the width used on the page;
                            ' for example, a column 96 wide takes 100 units.
                            If (SkipLineWidth + Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96) <= e.MarginBounds.Width Then
                                SkipLineWidth = SkipLineWidth + Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96
                            Else

                                ColBegin = iCol
                                NewPage = True
                                Exit For
                            End If
                        End If
                        If iCol = Me.C1FlexGrid1.Cols.Count - 1 And RowBegin + SkipRows < Me.C1FlexGrid1.Rows.Count Then '如果列位于屏允许打印的最右列且行没有打印完毕
                            ColBegin = 0
                            ' A page shows rows RowBegin + Fixed through RowBegin + PrtRows - 1.
                            ' Moving on by PrtRows - Fixed makes the next page start right after
                            ' the last printed row.
                            RowBegin = RowBegin + (SkipRows - Me.C1FlexGrid1.Rows.Fixed)
                            NewPage = True
                        End If
                    Next
                    ' Batch mode is handled the same way in the replay, so skipped pages stay in
                    ' step with the tables they would have printed.
                    If BatchPrt = True And MxRowSel < MxTable.Rows.Count - 1 And NewPage = False Then '如果是批量打印最后一页的结束部分,
                        MxRowSel = MxRowSel + 1 '加载下一笔凭证
                        AddMx()
                        ColBegin = 0
                        RowBegin = 0
                        NewPage = True
                    End If

                    ' Each replayed page still counts, so the number printed on the first real
                    ' page matches its place in the job.
                    PageNo = PageNo + 1
                Next i
                NewPage = False '设为False，否则整体上不会结束
            End If
            '标题
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign)
            ' Second header line: the main window's status text with "就绪" removed; unit name and
            ' page number share the line below it.
            e.Graphics.DrawString(FrmMdi.Msg.Text.Replace("就绪", ""), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 38, e.MarginBounds.Width, 15), LeftAlign)
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
            e.Graphics.DrawString("第 " & PageNo.ToString() & " 页", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign)

            Dim PrtLineHeight As Integer = 20
            Dim PrtLineWidth As Integer = 0
            Dim WidthAdjust As Integer = 0
            Dim PrtRows As Integer = 0
            ' Same rows-per-page rule as in the replay above; the two must stay identical or the
            ' skipped pages would not line up with the printed ones.
            If Me.C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / PrtLineHeight Then
                PrtRows = Me.C1FlexGrid1.Rows.Count - RowBegin
            Else
                PrtRows = (e.MarginBounds.Height - 140) / PrtLineHeight
            End If


            For iCol As Integer = ColBegin To Me.C1FlexGrid1.Cols.Count - 1
                If Me.C1FlexGrid1.Cols(iCol).WidthDisplay > 0 Then
                    ' A column is drawn only if it fits in the width still left on this page;
                    ' otherwise it starts the next column band (see the Else below).
                    If (PrtLineWidth + Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96) <= e.MarginBounds.Width Then
                        For iRow As Int16 = 0 To Me.C1FlexGrid1.Rows.Fixed - 1
                            Dim cb As Boolean = True
                            ' Fixed rows are redrawn at the top of every page. The `cb = (...)`
                            ' form only tests the condition. In this first case the cell is not
                            ' merged across columns, so it gets its own box.
                            If cb = (Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c1 = Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c2) Then '合并后的最后行
                                ' If row 0 of this column is merged downward, its text is drawn
                                ' once as a single box spanning the merged rows at the top,
                                ' instead of one box per fixed row.
                                If (Me.C1FlexGrid1.GetMergedRange(0, iCol, True).r1 = Me.C1FlexGrid1.GetMergedRange(0, iCol, True).r2) Then '合并后第一行
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow, iCol), Font9, _
                                                           Brushes.Black, _
                                                           New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, 20))

                                Else
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(0, iCol), Font9, _
                                                          Brushes.Black, _
                                                          New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, (Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).r2 - Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).r1 + 1) * 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, _
                                                          New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, (Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).r2 - Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).r1 + 1) * 20))
                                End If

                            ElseIf cb = (Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c1 <> Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c2 And iCol < Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c2) Then '合并后不是最后行且列小于合并列最后一列
                                ' Cell merged across columns and not yet its last column. If the
                                ' next column would run past the page edge, the merge is closed
                                ' here, widened left by the width gathered so far. If the next
                                ' column is hidden, this column is drawn alone. Otherwise only its
                                ' width is gathered, and the box is drawn later. iCol + 1 exists
                                ' because iCol is below c2.
                                If PrtLineWidth + Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96 + Me.C1FlexGrid1.Cols(iCol + 1).WidthDisplay / 0.96 > e.MarginBounds.Width Then '超出可用的第一行的长度
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow, iCol), Font9, _
                                                                                                 Brushes.Black, _
                                                                                                 New Rectangle(PrtLineWidth - WidthAdjust + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96 + WidthAdjust, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, _
                                                          New Rectangle(PrtLineWidth - WidthAdjust + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96 + WidthAdjust, 20))
                                    WidthAdjust = 0
                                ElseIf Me.C1FlexGrid1.Cols(iCol + 1).WidthDisplay = 0 Then '如果下一列不可见   
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow, iCol), Font9, _
                                                   Brushes.Black, _
                                                   New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, _
                                                          New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, 20))
                                    WidthAdjust = 0
                                Else
                                    ' For example, a header merged over columns 3 to 5 of 100
                                    ' units each gathers 100, then 200. At column 5 a single
                                    ' 300-wide box is drawn starting 200 units left of that
                                    ' column.
                                    WidthAdjust = WidthAdjust + Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96

                                End If


                            ElseIf cb = ((Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c1 <> Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c2) And iCol = Me.C1FlexGrid1.GetMergedRange(iRow, iCol, False).c2) Then


                                ' Last column of a horizontal merge: the text box reaches back by
                                ' WidthAdjust so it covers the whole merged span, then the
                                ' gathered width is cleared for the next merge.
                                e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow, iCol), Font9, _
                                                                                            Brushes.Black, _
                                                                                            New Rectangle(PrtLineWidth - WidthAdjust + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96 + WidthAdjust, 20), CenterAlign)
                                e.Graphics.DrawRectangle(LinePen, _
                                                      New Rectangle(PrtLineWidth - WidthAdjust + e.PageSettings.Margins.Left + 2, iRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96 + WidthAdjust, 20))
                                WidthAdjust = 0
                            End If
                        Next
                        ' j counts consecutive rows in this column that have only vertical
                        ' borders, so several such rows can be boxed together. It restarts at 0
                        ' for each column.
                        Dim j As Int16 = 0
                        ' Page row iRow1 shows grid row iRow1 + RowBegin. With Fixed = 2 and
                        ' RowBegin = 36, page rows 2 to 37 show grid rows 38 to 73, just below the
                        ' fixed rows.
                        For iRow1 As Integer = Me.C1FlexGrid1.Rows.Fixed To PrtRows - 1
                            Dim PrintRect As Rectangle
                            PrintRect = New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, iRow1 * 20 + e.PageSettings.Margins.Top + +70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, 20)
                            ' Text follows the cell's displayed alignment. Alignments other than
                            ' left-, right- or center-center print no text.
                            Select Case Me.C1FlexGrid1.GetCellStyleDisplay(iRow1 + RowBegin, iCol).TextAlign
                                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter '左
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow1 + RowBegin, iCol), Font9, Brushes.Black, PrintRect, LeftAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.RightCenter '右 
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow1 + RowBegin, iCol), Font9, Brushes.Black, PrintRect, RightAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter '中
                                    Dim b As Boolean = True
                                    ' In Boolean columns a true value prints as a tick and a false
                                    ' value prints nothing, leaving only the cell box.
                                    If b = ((Me.C1FlexGrid1.Cols(iCol).DataType Is GetType(Boolean)) And Me.C1FlexGrid1.GetDataDisplay(iRow1 + RowBegin, iCol) = "True") Then
                                        e.Graphics.DrawString("√", Font9, Brushes.Black, PrintRect, CenterAlign)
                                    ElseIf b = ((Me.C1FlexGrid1.Cols(iCol).DataType Is GetType(Boolean)) And Me.C1FlexGrid1.GetDataDisplay(iRow1 + RowBegin, iCol) = "False") Then '排除checkbox列的文字,得到方框
                                    Else
                                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(iRow1 + RowBegin, iCol), Font9, Brushes.Black, PrintRect, CenterAlign)
                                    End If

                            End Select


                            Dim a As Boolean = True
                            ' A row with borders on both directions closes a box covering it and
                            ' the j rows above it. For example, if rows 5 and 6 are vertical-only
                            ' and row 7 has both, one box 60 high starts at row 5. The last row on
                            ' the page always closes the pending box. Rows with any other border
                            ' direction neither draw nor count.
                            If a = ((Me.C1FlexGrid1.GetCellStyleDisplay(iRow1 + RowBegin, iCol).Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Both) Or (iRow1 = PrtRows - 1)) Then
                                e.Graphics.DrawRectangle(LinePen, New Rectangle(PrtLineWidth + e.PageSettings.Margins.Left + 2, (iRow1 - j) * 20 + e.PageSettings.Margins.Top + +70, Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96, (j + 1) * 20))
                                j = 0
                            ElseIf a = (Me.C1FlexGrid1.GetCellStyleDisplay(iRow1 + RowBegin, iCol).Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Vertical) Then '无横线则累计行数

                                j = j + 1
                            End If

                        Next

                        ' Moves the x position past the column just drawn; the final value is also
                        ' the width of the outer frame.
                        PrtLineWidth = PrtLineWidth + Me.C1FlexGrid1.Cols(iCol).WidthDisplay / 0.96
                    Else
                        ' The column that did not fit becomes the first column of the next page.
                        ColBegin = iCol
                        NewPage = True
                        Exit For
                    End If
                End If


                ' Checked even for a hidden last column. When the band reaching the last column is
                ' done and rows remain, the next page goes back to column 0 and moves down by the
                ' data rows just printed.
                If iCol = Me.C1FlexGrid1.Cols.Count - 1 And RowBegin + PrtRows < Me.C1FlexGrid1.Rows.Count Then '如果列位于屏允许打印的最右列且行没有打印完毕
                    ColBegin = 0 '下一页的起始列
                    RowBegin = RowBegin + (PrtRows - Me.C1FlexGrid1.Rows.Fixed) '下一页起始行
                    NewPage = True
                End If

            Next


            '边框
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, PrtLineWidth + 4, PrtRows * 20 + 4))

            ' Footer line under the last printed row holds the print date on the left, the
            ' operator in the middle and a fixed label on the right.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString(), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + PrtRows * 20 + 70, e.MarginBounds.Width, 30), LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + PrtRows * 20 + 70, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString("【萨博软件】", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + PrtRows * 20 + 70, e.MarginBounds.Width, 30), RightAlign)

            ' When this page finished the current table in batch mode and MxTable still has rows,
            ' AddMx is called for the next row. Printing then restarts at the grid's top-left on a
            ' new page.
            If BatchPrt = True And MxRowSel < MxTable.Rows.Count - 1 And NewPage = False Then '如果是批量打印最后一页的结束部分,
                MxRowSel = MxRowSel + 1 '加载下一笔凭证
                AddMx()
                ColBegin = 0
                RowBegin = 0
                NewPage = True
            End If

            ' Select Case True takes the first true case. Nothing left to print ends the job.
            ' Reaching ToPage in a page range also ends it, and this test must come before the
            ' continue case. Otherwise another page is requested and PageNo advances.
            Select Case True
                Case NewPage = False
                    Me.Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo
                    Me.Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case NewPage = True
                    NewPage = False
                    e.HasMorePages = True
                    PageNo = PageNo + 1
            End Select
        Catch ex As Exception
            ' After an error HasMorePages is not set to True, so the print job stops after this
            ' page.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 关闭_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a file name, preset to the form's caption, and writes the grid in the format
    ''' matching the chosen filter. Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub 导出_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim sdf1 As New SaveFileDialog
            sdf1.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            sdf1.AddExtension = True
            sdf1.FileName = Me.Text
            Select Case True
                Case sdf1.ShowDialog() = Windows.Forms.DialogResult.OK
                    Select Case sdf1.FilterIndex
                        Case 1
                            Dim bk As New C1XLBook
                            Dim sheet As XLSheet = bk.Sheets(0)
                            sheet.Name = Me.Text
                            ' Despite their names, Row1 is the column index and Col the row index.
                            ' Sheet row 0 gets the column captions in place of grid row 0, and
                            ' grid row n goes to sheet row n.
                            For Row1 As Int16 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                                sheet(0, Row1).Value = Me.C1FlexGrid1.Cols(Row1).Caption
                                ' Column widths are converted from grid pixels to twips so the
                                ' sheet keeps the grid's proportions.
                                sheet.Columns(Row1).Width = C1XLBook.PixelsToTwips(Me.C1FlexGrid1.Cols(Row1).Width)
                                sheet.Columns(Row1).Visible = CType(Me.C1FlexGrid1.Cols(Row1), C1.Win.C1FlexGrid.RowCol).Visible
                                For Col As Int16 = 1 To Me.C1FlexGrid1.Rows.Count - 1

                                    Select Case True
                                        ' Cells of hidden columns and of byte-array columns are
                                        ' left empty. Hidden columns are still created in the
                                        ' sheet, but marked invisible.
                                        Case CType(Me.C1FlexGrid1.Cols(Row1), C1.Win.C1FlexGrid.RowCol).Visible And CType(Me.C1FlexGrid1.Cols(Row1), C1.Win.C1FlexGrid.RowCol).DataType.ToString <> "System.Byte[]"
                                            ' Non-empty date values are written as short-date
                                            ' strings using the "d" format; all other values go in
                                            ' unchanged.
                                            If CType(Me.C1FlexGrid1.Cols(Row1), C1.Win.C1FlexGrid.RowCol).DataType Is GetType(Date) And Me.C1FlexGrid1.Item(Col, Row1).ToString() <> "" Then
                                                sheet(Col, Row1).Value = Format(Me.C1FlexGrid1.Item(Col, Row1), "d")
                                            Else
                                                sheet(Col, Row1).Value = Me.C1FlexGrid1.Item(Col, Row1)

                                            End If

                                    End Select
                                Next
                            Next
                            bk.Save(sdf1.FileName)

                        Case 2
                            ' The text option writes tab-separated Unicode text and keeps the
                            ' fixed rows and columns.
                            Me.C1FlexGrid1.SaveGrid(sdf1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)

                    End Select
                    ' Reached after either format is saved; any exception skips it and shows the
                    ' error message instead.
                    MsgBox("导出""" & sdf1.FileName & """成功！", MsgBoxStyle.Information)
            End Select
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub
End Class
