' Prints and exports the grid C1FlexGrid1 of this form. Pd_PrintPage draws one page per call. It
' splits the grid across columns first, then moves down to the next block of rows. Its position is
' kept in the form fields PageNo, RowBegin, ColBegin and NewPage, which persist between calls, so
' each call continues where the previous page stopped. 导出 writes the same grid either to an .xls
' workbook through C1Excel or to a tab-separated Unicode text file through SaveGrid, and 关闭 closes
' the form.
Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "报表打印"
    ''' <summary>
    ''' Each call draws a title block, the fixed header rows, as many data rows and visible columns
    ''' as fit inside the margins, then a frame and a footer, and sets HasMorePages to decide
    ''' whether another call follows. Grid pixel widths are divided by 0.96 to give hundredths of an
    ''' inch at 96 pixels per inch, and every printed row is 20 units high.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            ' When a SomePages range starts after the current page, the pages before FromPage are
            ' paged through without drawing. The width and height tests of the drawing loop below
            ' are repeated so that ColBegin, RowBegin and PageNo land where the first requested
            ' page starts. For example, FromPage 3 with PageNo 1 runs this loop for pages 1 and 2.
            If e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And _
                e.PageSettings.PrinterSettings.FromPage > PageNo Then
                For i As Int16 = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    Dim PageColCount As Integer = 0     '保存实际打印的列数
                    Dim PageRowCount As Integer = 0     '保存实际打印的行数 
                    NewPage = False
                    ' Rows per page are the margin height minus 140 units reserved for the title
                    ' and footer, divided by the 20-unit row height; for the last block only the
                    ' remaining rows count. For example, a height of 900 gives (900-140)/20 = 38
                    ' rows.
                    If C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / 20 Then
                        PageRowCount = C1FlexGrid1.Rows.Count - RowBegin     '实际打印行数
                    Else
                        PageRowCount = (e.MarginBounds.Height - 140) / 20       '实际打印行数
                    End If
                    For col As Integer = ColBegin To C1FlexGrid1.Cols.Count - 1
                        If C1FlexGrid1.Cols(col).WidthDisplay > 0 Then '仅当列为可见时
                            If PageColCount + C1FlexGrid1.Cols(col).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                                PageColCount = PageColCount + C1FlexGrid1.Cols(col).WidthDisplay / 0.96         '实际打印宽度
                            Else    '超过打印宽度则转换到新页 
                                ColBegin = col
                                NewPage = True  '设置为需要转换到新页
                                Exit For
                            End If
                        End If
                        ' On the last column with rows still left, the next page restarts at
                        ' column 0 and moves down, exactly as the drawing pass does further below.
                        If col = C1FlexGrid1.Cols.Count - 1 And RowBegin + PageRowCount < C1FlexGrid1.Rows.Count Then
                            ColBegin = 0
                            RowBegin = RowBegin + PageRowCount - 1
                            NewPage = True  '设置为需要转换到新页  
                        End If

                    Next
                    PageNo = PageNo + 1
                Next
                ' Cleared so that the drawing pass starts without a pending page from the skipped
                ' pages.
                NewPage = False
            End If
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign)
            ' The main window's status text is printed with "就绪" removed.
            e.Graphics.DrawString(FrmMdi.Msg.Text.Replace("就绪", ""), New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top + 38, e.MarginBounds.Width, 15), LeftAlign)
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
            ' The page number is right-aligned on the same line as the unit name.
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign)

            Dim ColCount As Integer = 0 '保存实际打印的列数
            Dim TempColCount As Integer = 0     '合并单元格行号改变时，用来保存上一行的宽度
            Dim RowCount As Integer = 0     '保存实际打印的行数
            ' This is the same rows-per-page rule as in the skip loop. The Double result is
            ' assigned to an Integer, so a fractional count is rounded by the conversion rather
            ' than truncated.
            If C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / 20 Then
                RowCount = C1FlexGrid1.Rows.Count - RowBegin     '实际打印行数
            Else
                RowCount = (e.MarginBounds.Height - 140) / 20     '实际打印行数
            End If
            ' RowSpan counts the data cells above the current one that share one box because their
            ' border is vertical only.
            Dim RowSpan As Int16 = 0     '行合并时标识合并的行数
            ' Static, so this font is created once and reused on every page and every call.
            Static CellFont As New Font("宋体", 9, FontStyle.Regular)

            For col As Integer = ColBegin To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(col).WidthDisplay > 0 Then '仅当列为可见时
                    ' A column is drawn only if its full width still fits; otherwise this page
                    ' ends before it and the next page starts at it.
                    If ColCount + C1FlexGrid1.Cols(col).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                        RowSpan = 0
                        ' 合并单元格的处理
                        For i As Int16 = 0 To C1FlexGrid1.Rows.Fixed - 1
                            ' IsMerged is always True, so each ElseIf below is a plain test of its
                            ' condition.
                            Dim IsMerged As Boolean = True
                            ' Taken when header cell i is not merged across columns; the clipped
                            ' merge range of row 0 then tells whether the header rows are merged
                            ' vertically.
                            If IsMerged = (C1FlexGrid1.GetMergedRange(i, col).c1 = C1FlexGrid1.GetMergedRange(i, col).c2) Then
                                If C1FlexGrid1.GetMergedRange(0, col, True).r1 = C1FlexGrid1.GetMergedRange(0, col, True).r2 Then
                                    '单元格无合并 
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(i, col), CellFont, Brushes.Black, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, 20), CenterAlign)
                                    ' An unmerged header cell sits at i*20 below a point 70 units
                                    ' under the top margin, which is where the header lines begin.
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, 20))
                                Else
                                    '单元格有合并行
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(0, col), CellFont, _
                                    Brushes.Black, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, _
                                    (C1FlexGrid1.GetMergedRange(i, col).r2 - C1FlexGrid1.GetMergedRange(i, col).r1 + 1) * 20), CenterAlign)
                                    ' Rows are merged, so row 0's text is drawn in one box whose
                                    ' height covers r2-r1+1 header rows, starting at the first
                                    ' header line.
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, _
                                    (C1FlexGrid1.GetMergedRange(i, col).r2 - C1FlexGrid1.GetMergedRange(i, col).r1 + 1) * 20))
                                End If
                            ElseIf IsMerged = _
                                (C1FlexGrid1.GetMergedRange(i, col).c1 <> C1FlexGrid1.GetMergedRange(i, col).c2 And col < C1FlexGrid1.GetMergedRange(i, col).c2) Then
                                ' For a column inside a horizontal merge but not its last column,
                                ' the widths accumulate in TempColCount so that one box can span
                                ' them all. The box is drawn early, starting at ColCount -
                                ' TempColCount, when the next column would not fit on the page or
                                ' the next column is hidden.
                                If ColCount + C1FlexGrid1.Cols(col).WidthDisplay / 0.96 + C1FlexGrid1.Cols(col + 1).WidthDisplay / 0.96 > e.MarginBounds.Width Then
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(i, col), CellFont, _
                                    Brushes.Black, New Rectangle(ColCount - TempColCount + e.PageSettings.Margins.Left + 2, _
                                    i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96 + TempColCount, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(ColCount - TempColCount + e.PageSettings.Margins.Left + 2, _
                                    i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96 + TempColCount, 20))
                                    TempColCount = 0
                                ElseIf C1FlexGrid1.Cols(col + 1).WidthDisplay = 0 Then
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(i, col), CellFont, _
                                    Brushes.Black, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, 20))
                                    TempColCount = 0
                                Else
                                    ' For example, merged columns of 100 and 80 pixels: the first
                                    ' adds 104 (100/0.96 stored as an Integer), and the last then
                                    ' draws from ColCount-104 with width 83.33+104.
                                    TempColCount = TempColCount + C1FlexGrid1.Cols(col).WidthDisplay / 0.96
                                End If
                            ElseIf IsMerged = (C1FlexGrid1.GetMergedRange(i, col).c1 <> C1FlexGrid1.GetMergedRange(i, col).c2 And col = C1FlexGrid1.GetMergedRange(i, col).c2) Then
                                ' The last column of a merge draws the whole accumulated span and
                                ' clears the accumulator for the next merge.
                                e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(i, col), CellFont, _
                                Brushes.Black, New Rectangle(ColCount - TempColCount + e.PageSettings.Margins.Left + 2, _
                                i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96 + TempColCount, 20), CenterAlign)
                                e.Graphics.DrawRectangle(LinePen, New Rectangle(ColCount - TempColCount + e.PageSettings.Margins.Left + 2, _
                                i * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96 + TempColCount, 20))
                                TempColCount = 0
                            End If
                        Next
                        RowSpan = 0
                        ' Page rows start at Rows.Fixed so data sits directly under the header
                        ' lines; page row `row` shows grid row row + RowBegin.
                        For row As Integer = C1FlexGrid1.Rows.Fixed To RowCount - 1
                            Dim r As New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                            row * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, 20)
                            ' The cell's display alignment picks the StringFormat. Cells with any
                            ' other alignment get no text, only their borders.
                            Select Case C1FlexGrid1.GetCellStyleDisplay(row + RowBegin, col).TextAlign
                                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(row + RowBegin, col), CellFont, Brushes.Black, r, LeftAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(row + RowBegin, col), CellFont, Brushes.Black, r, RightAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                    ' Boolean columns print a check mark for True and nothing for
                                    ' False.
                                    If (C1FlexGrid1.Cols(col).DataType Is GetType(Boolean) And C1FlexGrid1.GetDataDisplay(row + RowBegin, col) = "True") Then '是布尔类型且为真时，打印对号，否则为空
                                        e.Graphics.DrawString("√", CellFont, Brushes.Black, r, CenterAlign)
                                    ElseIf (C1FlexGrid1.Cols(col).DataType Is GetType(Boolean) And C1FlexGrid1.GetDataDisplay(row + RowBegin, col) = "False") Then
                                    Else
                                        e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(row + RowBegin, col), CellFont, Brushes.Black, r, CenterAlign)
                                    End If
                            End Select
                            ' xx is always True, so the conditions below are plain tests.
                            Dim xx As Boolean = True
                            ' A box is closed when the cell border is Both or the cell is on the
                            ' last page row, and it reaches upward over the RowSpan pending cells.
                            ' For example, two Vertical cells followed by a Both cell on row 7
                            ' give RowSpan 2, so the box starts at row 5 and is 60 high. Other
                            ' border directions neither draw nor count.
                            If xx = ((C1FlexGrid1.GetCellStyleDisplay(row + RowBegin, col).Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Both Or _
                                row = RowCount - 1)) Then   '需要打印行单元格下边线
                                e.Graphics.DrawRectangle(LinePen, New Rectangle(ColCount + e.PageSettings.Margins.Left + 2, _
                                    (row - RowSpan) * 20 + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(col).WidthDisplay / 0.96, (RowSpan + 1) * 20))
                                RowSpan = 0
                            ElseIf xx = (C1FlexGrid1.GetCellStyleDisplay(row + RowBegin, col).Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Vertical) Then
                                RowSpan = RowSpan + 1       '需要合并行数加1
                            End If
                        Next
                        ' Only drawn columns advance ColCount; hidden columns add nothing.
                        ColCount = ColCount + C1FlexGrid1.Cols(col).WidthDisplay / 0.96     '打印宽度增加
                    Else    '超过打印宽度则转换到新页 
                        ColBegin = col
                        NewPage = True  '设置为需要转换到新页
                        Exit For
                    End If
                End If

                If col = C1FlexGrid1.Cols.Count - 1 And RowBegin + RowCount < C1FlexGrid1.Rows.Count Then
                    ColBegin = 0
                    ' The -1 keeps rows continuous with one fixed row. With RowBegin 0 and
                    ' RowCount 38, page rows 1-37 show grid rows 1-37; the next RowBegin of 37
                    ' makes page row 1 show grid row 38.
                    RowBegin = RowBegin + RowCount - 1
                    NewPage = True  '设置为需要转换到新页  
                End If
            Next

            ' The outer frame surrounds the drawn area, starting two units above the header lines
            ' with two units of padding.
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, ColCount + 4, RowCount * 20 + 4))
            ' The footer sits directly under the last row: date on the left, operator in the
            ' centre, fixed signature text on the right.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top + RowCount * 20 + 70, e.MarginBounds.Width, 30), LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top + RowCount * 20 + 70, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString("【萨博软件】", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, _
                e.PageSettings.Margins.Top + RowCount * 20 + 70, e.MarginBounds.Width, 30), RightAlign)
            Dim canwrite As Boolean = True
            ' With no pending page the job ends and the preview form shows the page total. A
            ' SomePages range ends once PageNo reaches ToPage. Otherwise NewPage is cleared,
            ' PageNo advances and another call follows.
            If canwrite = (Not NewPage) Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False  '设置为结束打印
            ElseIf canwrite = (e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And _
               e.PageSettings.PrinterSettings.ToPage <= PageNo) Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False  '设置为结束打印
            ElseIf canwrite = (NewPage) Then
                NewPage = False         '将页码重新设置为为新的一页
                e.HasMorePages = True   '设置为结束本页，结束一页后会触发下一个事件
                PageNo = PageNo + 1
            End If

        Catch ex As Exception
            ' An exception only shows a message; HasMorePages then keeps its default of False, so
            ' printing stops.
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region
    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim SaveFile As New SaveFileDialog
            ' FilterIndex is 1-based and follows this filter order: 1 is Excel, 2 is text.
            SaveFile.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            SaveFile.AddExtension = True
            SaveFile.FileName = Me.Text
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case SaveFile.FilterIndex   '用户指定的类型
                    Case 1 'Microsoft Excel(*.xls)|*.xls 
                        Dim xlBook As New C1.C1Excel.C1XLBook
                        Dim xlSheet As C1.C1Excel.XLSheet
                        ' All data goes into the first sheet of a new workbook, which is named
                        ' after the form's caption.
                        xlSheet = xlBook.Sheets(0)
                        xlSheet.Name = Me.Text

                        '填充标头'
                        For C As Int16 = 1 To C1FlexGrid1.Cols.Count - 1
                            ' Grid column C goes to sheet column C-1, so grid column 0 is dropped,
                            ' and sheet row 0 receives the column captions.
                            xlSheet(0, C - 1).Value = C1FlexGrid1.Cols(C).Caption
                            ' Widths are converted from pixels to twips. Visibility is copied, so
                            ' hidden columns exist in the sheet but stay hidden.
                            xlSheet.Columns(C - 1).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(C).Width)
                            xlSheet.Columns(C - 1).Visible = C1FlexGrid1.Cols(C).Visible

                            ' Grid rows keep their index in the sheet; grid row 0 is replaced by
                            ' the captions written above.
                            For R As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                                ' Cells of hidden columns and of byte-array columns are left
                                ' empty.
                                If (C1FlexGrid1.Cols(C).Visible And C1FlexGrid1.Cols(C).DataType.ToString <> "System.Byte[]") Then
                                    If C1FlexGrid1.Cols(C).DataType Is GetType(Date) And C1FlexGrid1(R, C).ToString <> "" Then
                                        '日期型数据长型时，表格输出后以#号表示，缩短后可以显示，通过设置为“d"可以正常显示
                                        xlSheet(R, C - 1).Value = Format(C1FlexGrid1(R, C), "d")
                                    Else
                                        xlSheet(R, C - 1).Value = C1FlexGrid1(R, C)
                                    End If
                                End If
                            Next

                        Next
                        xlBook.Save(SaveFile.FileName)
                    Case 2 'Text Files (*.txt)|*.txt 
                        ' The text export writes the grid tab-separated in Unicode, fixed header
                        ' cells included.
                        C1FlexGrid1.SaveGrid(SaveFile.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                ' The success message follows either format; a cancelled dialog shows nothing.
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ' Errors from the dialog or the save are only reported, and no success message is
            ' shown.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub
End Class
