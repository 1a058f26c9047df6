' Prints the grid page by page and finds and highlights cells in it. Pd_PrintPage is called once
' per page and keeps its place between calls in form-level fields (PageNo, RowBegin, ColBegin,
' NewPage), which it only ever advances. Each page prints the column band that fits the page
' width. Column bands are exhausted before the next block of rows starts. 查找和替换_Click wires the
' find dialog's buttons to 查找全部_Click and 查找下一个_Click and resets the search position. Both search
' handlers first call ClearFind to drop earlier highlighting, then paint matching cells light
' green.
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient

Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '打印

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try
            Dim intNumChar As Integer
            Dim PrinterLines As Integer
            Dim PrinterColumns As Integer
            Dim n As Integer
            Dim Row As Integer
            Dim RectRow As Rectangle
            ' Pages before FromPage are laid out without drawing, so ColBegin, RowBegin and PageNo
            ' reach the first requested page exactly as a full print would. The same fit rules as
            ' the drawing loop below are used.
            If e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then   '如果当前设置是从后面几页开始打印，则计算前面页数每页行，列即可
                For p As Int16 = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    intNumChar = 0
                    PrinterLines = 0
                    ' The 140 units are reserved for the title, header lines and footer. Example:
                    ' a margin height of 940 and row size 20 give (940-140)/20 = 40 lines, the
                    ' header row plus 39 data rows. Only the rows that remain are used if fewer
                    ' are left.
                    If C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize Then  '防止行数小于页面高度时候，计算出页面可容纳行数大于总行数，导致生成无用的空白页。
                        PrinterLines = C1FlexGrid1.Rows.Count - RowBegin
                    Else
                        PrinterLines = CInt((e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize)
                    End If
                    For Column As Integer = ColBegin To C1FlexGrid1.Cols.Count - 1
                        If C1FlexGrid1.Cols(Column).WidthDisplay > 0 Then
                            ' WidthDisplay is in screen pixels at 96 per inch, so dividing by 0.96
                            ' gives hundredths of an inch, the unit of MarginBounds.
                            If intNumChar + C1FlexGrid1.Cols(Column).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                                intNumChar = intNumChar + C1FlexGrid1.Cols(Column).WidthDisplay / 0.96
                            Else
                                ColBegin = Column
                                Exit For
                            End If
                        End If
                        ' After the last column band, the next page goes back to column 0 and
                        ' moves down. The last data row printed was RowBegin + PrinterLines - 1,
                        ' so that becomes the new RowBegin, and the next page starts one row after
                        ' it.
                        If Column = C1FlexGrid1.Cols.Count - 1 And RowBegin + PrinterLines < C1FlexGrid1.Rows.Count Then
                            ColBegin = 0
                            RowBegin += PrinterLines - 1
                        End If
                    Next
                    PageNo += 1
                Next
            End If
            ''标题
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign)
            '表头
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
            ' PageNo counts every physical page, so column bands of the same rows get separate
            ' numbers.
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign)
            '表格
            intNumChar = 0
            PrinterLines = 0
            If C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize Then  '防止行数小于页面高度时候，计算出页面可容纳行数大于总行数，导致生成无用的空白页。
                PrinterLines = C1FlexGrid1.Rows.Count - RowBegin
            Else
                PrinterLines = CInt((e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize)
            End If
            ' Static keeps one font instance across all page calls instead of creating one per
            ' page.
            Static CellFont As New Font("宋体", 9, FontStyle.Regular)
            For Column As Integer = ColBegin To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(Column).WidthDisplay > 0 Then
                    If intNumChar + C1FlexGrid1.Cols(Column).WidthDisplay / 0.96 <= e.MarginBounds.Width Then '判断当前行能打印的列数总宽度是否大于页面宽度，可根据列宽度是否大于余下的空间来创建新表，也可根据总列宽是否超过页面宽度创建。
                        ' Grid row 0 is drawn at the top of every column band, so each page
                        ' repeats the column headings.
                        e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(0, Column), CellFont, Brushes.Black, New Rectangle(intNumChar + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, CInt(C1FlexGrid1.Cols(Column).WidthDisplay / 0.96), C1FlexGrid1.Rows.DefaultSize), CenterAlign)
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(intNumChar + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, CInt(C1FlexGrid1.Cols(Column).WidthDisplay / 0.96), C1FlexGrid1.Rows.DefaultSize))
                        ' Page line Row shows grid row Row + RowBegin. With RowBegin 39 and 40
                        ' lines, grid rows 40 to 78 are printed.
                        For Row = 1 To PrinterLines - 1
                            RectRow = New Rectangle(intNumChar + e.PageSettings.Margins.Left + 2, Row * C1FlexGrid1.Rows.DefaultSize + e.PageSettings.Margins.Top + 70, CInt(C1FlexGrid1.Cols(Column).WidthDisplay / 0.96), C1FlexGrid1.Rows.DefaultSize)
                            ' The grid's display alignment picks the string alignment. A cell with
                            ' any other TextAlign value gets only its border, with no text.
                            Select Case C1FlexGrid1.GetCellStyleDisplay(Row + RowBegin, Column).TextAlign
                                Case TextAlignEnum.LeftCenter
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(Row + RowBegin, Column), CellFont, Brushes.Black, RectRow, LeftAlign)
                                Case TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(Row + RowBegin, Column), CellFont, Brushes.Black, RectRow, RightAlign)
                                Case TextAlignEnum.CenterCenter
                                    ' Centred Boolean columns print a check mark for True and
                                    ' leave False cells blank.
                                    If (C1FlexGrid1.Cols(Column).DataType Is GetType(Boolean) And C1FlexGrid1.GetDataDisplay(Row + RowBegin, Column) = "True") Then
                                        e.Graphics.DrawString("√", CellFont, Brushes.Black, RectRow, CenterAlign)

                                    ElseIf (C1FlexGrid1.Cols(Column).DataType Is GetType(Boolean) And C1FlexGrid1.GetDataDisplay(Row + RowBegin, Column) = "False") Then
                                    Else
                                        e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(Row + RowBegin, Column), CellFont, Brushes.Black, RectRow, CenterAlign)
                                    End If
                            End Select
                            e.Graphics.DrawRectangle(LinePen, RectRow)
                        Next
                        ' intNumChar accumulates the printed width and is the x offset of the next
                        ' column.
                        intNumChar = intNumChar + C1FlexGrid1.Cols(Column).WidthDisplay / 0.96
                    Else
                        ' The first column that does not fit starts the next page's band, with the
                        ' same rows.
                        ColBegin = Column
                        NewPage = True
                        Exit For
                    End If
                End If
                ' Reached only when no column overflowed, and only if rows remain below this
                ' block.
                If Column = C1FlexGrid1.Cols.Count - 1 And RowBegin + PrinterLines < C1FlexGrid1.Rows.Count Then
                    ColBegin = 0
                    RowBegin += PrinterLines - 1
                    NewPage = True
                End If
            Next

            ' The outer frame surrounds just the columns actually printed: their total width plus
            ' 4, and all PrinterLines rows.
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, intNumChar + 4, PrinterLines * C1FlexGrid1.Rows.DefaultSize + 4))
            ' The footer sits directly below the printed rows, so its height on the page varies
            ' with PrinterLines.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + PrinterLines * C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + PrinterLines * C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString("【萨博软件】", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + PrinterLines * C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), RightAlign)
            '页码
            Select Case True
                ' No overflow and no remaining rows means this is the last page. The preview's
                ' page count shows the final PageNo.
                Case NewPage = False
                    Me.Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                ' With a page range, printing stops once the current page reaches ToPage, even if
                ' more grid remains.
                Case e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo '按页打印
                    Me.Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case NewPage
                    NewPage = False
                    ' Setting HasMorePages makes the print document call this handler again, which
                    ' then uses the advanced ColBegin and RowBegin.
                    e.HasMorePages = True
                    PageNo += 1
            End Select
        Catch ex As Exception
            ' Any error ends this page with a message, and HasMorePages stays at its default, so
            ' the job stops.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 刷新_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 刷新.Click
        ' Refreshing reruns the form's load handler with this click's arguments.
        FrmRSDAGL_Load(sender, e)
    End Sub

    Private Sub ClearFind()
        Try
            ' The style has its back colour cleared, so cells given it lose the find highlight.
            Dim s As C1.Win.C1FlexGrid.CellStyle = C1FlexGrid1.Styles.Add("ClearFind")
            Dim rForeColor As C1.Win.C1FlexGrid.CellRange
            s.Clear(C1.Win.C1FlexGrid.StyleElementFlags.BackColor)
            ' Rows 1 to the end across every column get this style, replacing any cell style set
            ' there, including earlier "Find" highlights.
            rForeColor = C1FlexGrid1.GetCellRange(1, 0, C1FlexGrid1.Rows.Count - 1, C1FlexGrid1.Cols.Count - 1)
            rForeColor.Style = C1FlexGrid1.Styles("ClearFind")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 查找和替换_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 查找和替换.Click
        Try
            '增加或修改事件处理用户
            RemoveHandler NewFind.查找全部.Click, AddressOf 查找全部_Click
            ' Removing before adding keeps exactly one handler per button, however often the
            ' dialog is opened.
            RemoveHandler NewFind.查找下一个.Click, AddressOf 查找下一个_Click
            AddHandler NewFind.查找全部.Click, AddressOf 查找全部_Click
            AddHandler NewFind.查找下一个.Click, AddressOf 查找下一个_Click
            '列名
            NewFind.R列名.Items.Clear()
            ' Only editable columns from index 1 are offered in the column list.
            For i = 1 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(i).AllowEditing = True Then
                    NewFind.R列名.Items.Add(C1FlexGrid1.Cols(i).Name)
                End If
            Next
            ' Each opening restarts 查找下一个 at the first data row and column 0.
            FindRowIndex = 1
            FindColIndex = 0
            NewFind.TabControl1.TabPages.RemoveByKey("TabReplace")
            ' ShowDialog blocks until the dialog closes, so Find is set only afterwards.
            NewFind.ShowDialog()
            Find = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 查找全部_Click(sender As Object, e As EventArgs)
        '清空查询
        Try
            ClearFind()
            Dim q_content As String = ""
            ' Text that parses as a date is also tried as yyyy-MM-dd, the format the grid displays
            ' dates in. The raw text is still compared below too.
            Select Case True
                Case IsDate(NewFind.F查找内容.Text)
                    q_content = Format(CDate(NewFind.F查找内容.Text), "yyyy-MM-dd")
                Case Else
                    q_content = NewFind.F查找内容.Text
            End Select
            Dim s As C1.Win.C1FlexGrid.CellStyle = C1FlexGrid1.Styles.Add("Find")
            s.BackColor = Color.FromArgb(222, 239, 199)
            For Row As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                For Col As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                    ' A cell matches on equality when exact match is checked, otherwise on
                    ' substring, against either the normalised or the raw text. Nothing is
                    ' highlighted unless 突出显示 is checked. Empty search text matches every cell in
                    ' substring mode, because IndexOf("") returns 0.
                    If (C1FlexGrid1.GetDataDisplay(Row, Col) = q_content And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (C1FlexGrid1.GetDataDisplay(Row, Col).IndexOf(q_content) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Or (C1FlexGrid1.GetDataDisplay(Row, Col) = NewFind.F查找内容.Text And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (C1FlexGrid1.GetDataDisplay(Row, Col).IndexOf(NewFind.F查找内容.Text) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Then
                        C1FlexGrid1.SetCellStyle(Row, Col, s)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub 查找下一个_Click(sender As Object, e As EventArgs)
        Try
            '清空查询
            ClearFind()
            Dim q_content As String = ""
            Select Case True
                Case IsDate(NewFind.F查找内容.Text)
                    q_content = Format(CDate(NewFind.F查找内容.Text), "yyyy-MM-dd")
                Case Else
                    q_content = NewFind.F查找内容.Text
            End Select
            Dim s As C1.Win.C1FlexGrid.CellStyle = C1FlexGrid1.Styles.Add("Find")
            s.BackColor = Color.FromArgb(222, 239, 199)
            ' The scan resumes at the stored position. Only the first row starts mid-row, from
            ' FindColIndex.
            For Row As Integer = FindRowIndex To C1FlexGrid1.Rows.Count - 1
                For Col As Integer = FindColIndex To C1FlexGrid1.Cols.Count - 1
                    If (C1FlexGrid1.GetDataDisplay(Row, Col) = q_content And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (C1FlexGrid1.GetDataDisplay(Row, Col).IndexOf(q_content) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Or (C1FlexGrid1.GetDataDisplay(Row, Col) = NewFind.F查找内容.Text And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (C1FlexGrid1.GetDataDisplay(Row, Col).IndexOf(NewFind.F查找内容.Text) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Then
                        C1FlexGrid1.SetCellStyle(Row, Col, s)
                        ' The next search continues one column to the right of this match on the
                        ' same row.
                        FindColIndex = Col + 1
                        FindRowIndex = Row
                        Exit Sub
                    End If
                Next
                ' After a row with no match, the scan of the next row starts from column 0.
                If Row < C1FlexGrid1.Rows.Count - 1 Then
                    FindColIndex = 0
                Else
                    ' At the end of the grid the indices are left as they are, so later clicks
                    ' report completion again until the dialog is reopened.
                    MsgBox("已查找完毕！", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
