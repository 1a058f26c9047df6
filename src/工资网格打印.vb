Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

''' <summary>
''' 工资录入（计件工资）和工资报表共用的打印、预览、导出（同 人事档案 的按页打印网格）：页面设置取 页面设置 表中
''' 所属窗体为窗口标题的一行，页眉是标题、单位名称、月份和页号，页脚是打印日期和操作员。
''' </summary>
Friend Class 工资网格打印
    Dim 窗口 As Form
    Dim Grid As C1FlexGrid
    ''' <summary>
    ''' The control whose Text is printed as the month in each page header.
    ''' </summary>
    Dim 月份 As Control
    Dim LeftAlign As New StringFormat
    Dim RightAlign As New StringFormat
    Dim CenterAlign As New StringFormat
    ''' <summary>
    ''' Paging state carried from one PrintPage call to the next: PageNo is the page being drawn,
    ''' ColBegin and RowBegin give the first grid column and the row offset of the next page, and
    ''' NewPage records that the grid did not end on the page just drawn. BeginPrint resets all four
    ''' because preview and printing each run the document from the start.
    ''' </summary>
    Dim PageNo As Integer
    Dim ColBegin As Integer
    Dim RowBegin As Integer
    Dim NewPage As Boolean
    Dim LinePen As New Pen(Color.Black, 0.25F)
    ''' <summary>
    ''' A new one is made by 打印 on each call. PrintPage writes the final page number into its
    ''' PageCount, and 窗口打印.输出 uses that number as the last page the print dialog offers.
    ''' </summary>
    Dim Frm打印预览 As Frm打印预览
    Dim Pd As PrintDocument

    Sub New(ByVal 窗口 As Form, ByVal Grid As C1FlexGrid, ByVal 月份 As Control)
        Me.窗口 = 窗口
        Me.Grid = Grid
        Me.月份 = 月份
    End Sub

    ''' <summary>命令为“预览”时先预览，确认后选页打印；为“打印”时直接选打印机打印。</summary>
    Sub 打印(ByVal 命令 As String)
        Try
            Frm打印预览 = New Frm打印预览
            ' LineLimit keeps a line that would only partly fit in a cell from being drawn.
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit
            ' A new document is made on each call, so the two handlers below are attached to it
            ' once and never pile up across calls.
            Pd = 窗口打印.打印文档(窗口.Text)
            AddHandler Pd.BeginPrint, Sub()
                                          PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
                                      End Sub
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            窗口打印.输出(Pd, Frm打印预览, 命令 = "预览")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '每次打一页：放不下的列转到下一页（同样的行），列打完后转到下面的行；表头行每页重复
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Static, so the font is created on the first page and reused on later pages of this
        ' instance.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        Try
            Dim Lines, Width As Integer
            ' Every row is drawn with the grid's default row height, whatever height that row has
            ' on screen.
            Dim RowSize As Integer = Grid.Rows.DefaultSize
            ' When the chosen page range starts after the current page, this loop repeats the page
            ' layout without drawing. It only moves ColBegin, RowBegin and PageNo on, so the first
            ' page drawn is FromPage with the same rows and columns it had in the preview.
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                For p As Integer = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    ' The header row counts in Lines, and 140 hundredths of an inch are kept for
                    ' the title, header text and footer. With a margin box 1000 high and rows 20
                    ' high, Lines is 43: the repeated header plus 42 grid rows, or fewer at the
                    ' end of the grid.
                    Lines = Math.Min(Grid.Rows.Count - RowBegin, CInt(Int((e.MarginBounds.Height - 140) / RowSize)))
                    Width = 0
                    For Column As Integer = ColBegin To Grid.Cols.Count - 1
                        If Grid.Cols(Column).Visible And Grid.Cols(Column).WidthDisplay > 0 Then
                            ' Dividing screen pixels by 0.96 gives hundredths of an inch at 96
                            ' pixels per inch, so a 96 pixel column takes 100, one inch.
                            If Width + Grid.Cols(Column).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                                Width += Grid.Cols(Column).WidthDisplay / 0.96
                            Else
                                ColBegin = Column
                                Exit For
                            End If
                        End If
                        If Column = Grid.Cols.Count - 1 And RowBegin + Lines < Grid.Rows.Count Then
                            ColBegin = 0
                            RowBegin += Lines - 1
                        End If
                    Next
                    PageNo += 1
                Next
            End If
            e.Graphics.DrawString(窗口.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text & "    月份：" & 月份.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign)
            Lines = Math.Min(Grid.Rows.Count - RowBegin, CInt(Int((e.MarginBounds.Height - 140) / RowSize)))
            Width = 0
            For Column As Integer = ColBegin To Grid.Cols.Count - 1
                If Grid.Cols(Column).Visible And Grid.Cols(Column).WidthDisplay > 0 Then
                    ' The pixel width is converted to hundredths of an inch as in the skip loop
                    ' above, rounded here to whole units.
                    Dim W As Integer = CInt(Grid.Cols(Column).WidthDisplay / 0.96)
                    If Width + W <= e.MarginBounds.Width Then
                        Dim Rect As New Rectangle(Width + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, W, RowSize)
                        ' Row 0 of the grid is its header. It is drawn at the top of every page,
                        ' so each column segment carries its captions.
                        e.Graphics.DrawString(Grid.GetDataDisplay(0, Column), Font9, Brushes.Black, Rect, CenterAlign)
                        e.Graphics.DrawRectangle(LinePen, Rect)
                        For Row As Integer = 1 To Lines - 1
                            Rect = New Rectangle(Width + e.PageSettings.Margins.Left + 2, Row * RowSize + e.PageSettings.Margins.Top + 70, W, RowSize)
                            ' Cell alignment follows the grid's display style: right-aligned and
                            ' centred cells keep their alignment, and anything else prints
                            ' left-aligned.
                            Select Case Grid.GetCellStyleDisplay(Row + RowBegin, Column).TextAlign
                                Case TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(Grid.GetDataDisplay(Row + RowBegin, Column), Font9, Brushes.Black, Rect, RightAlign)
                                Case TextAlignEnum.CenterCenter
                                    e.Graphics.DrawString(Grid.GetDataDisplay(Row + RowBegin, Column), Font9, Brushes.Black, Rect, CenterAlign)
                                Case Else
                                    e.Graphics.DrawString(Grid.GetDataDisplay(Row + RowBegin, Column), Font9, Brushes.Black, Rect, LeftAlign)
                            End Select
                            e.Graphics.DrawRectangle(LinePen, Rect)
                        Next
                        Width += W
                    Else
                        ' The column does not fit, so the next page starts with it on the same
                        ' rows. The row band only moves on once the last column has been printed.
                        ColBegin = Column
                        NewPage = True
                        Exit For
                    End If
                End If
                ' If no rows remain after the last column, NewPage stays False and this is the
                ' last page.
                If Column = Grid.Cols.Count - 1 And RowBegin + Lines < Grid.Rows.Count Then
                    ColBegin = 0
                    RowBegin += Lines - 1
                    NewPage = True
                End If
            Next
            ' The footer sits just under the last drawn row, so it moves up on a short final page.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Lines * RowSize + 70, e.MarginBounds.Width, 30), LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Lines * RowSize + 70, e.MarginBounds.Width, 30), CenterAlign)
            ' Select Case True takes the first true case. A finished grid ends the job and records
            ' the page count; a range print stops once ToPage is drawn; otherwise another page
            ' follows.
            Select Case True
                Case NewPage = False
                    Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo
                    Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case Else
                    NewPage = False
                    e.HasMorePages = True
                    PageNo += 1
            End Select
        Catch ex As Exception
            ' After an error HasMorePages keeps its default False, so the job ends on this page.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>导出为 Excel 工作表（隐藏的列不导出）或制表符分隔的文本。</summary>
    Sub 导出()
        Try
            Dim SaveFile As New SaveFileDialog
            ' FilterIndex counts from 1 in the order of this filter: 1 is the Excel file and 2 the
            ' text file.
            SaveFile.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            SaveFile.AddExtension = True
            SaveFile.FileName = 窗口.Text
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case SaveFile.FilterIndex
                    Case 1
                        Dim xlBook As New C1.C1Excel.C1XLBook
                        Dim xlSheet As C1.C1Excel.XLSheet = xlBook.Sheets(0)
                        xlSheet.Name = 窗口.Text
                        '隐藏的列不导出
                        Dim X As Integer = 0
                        For C As Integer = 0 To Grid.Cols.Count - 1
                            If Grid.Cols(C).Visible Then
                                xlSheet(0, X).Value = Grid.Cols(C).Caption
                                ' The column width is converted from screen pixels to the sheet's
                                ' twips.
                                xlSheet.Columns(X).Width = C1.C1Excel.C1XLBook.PixelsToTwips(Grid.Cols(C).Width)
                                For R As Integer = 1 To Grid.Rows.Count - 1
                                    ' Raw cell values are written, not the formatted text that
                                    ' printing uses. Grid row R goes to sheet row R, under the
                                    ' captions in row 0.
                                    xlSheet(R, X).Value = Grid(R, C)
                                Next
                                X += 1
                            End If
                        Next
                        xlBook.Save(SaveFile.FileName)
                    Case 2
                        ' Fixed cells are included, and the text is written as UTF-16
                        ' (Encoding.Unicode).
                        Grid.SaveGrid(SaveFile.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
