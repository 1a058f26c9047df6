' Prints the form's C1FlexGrid as a paged report, one page per PrintPage event: a title, header
' lines, the grid's fixed rows as column headings, a block of data rows and a footer. Pages are
' cut across first. Columns that do not fit the margin width go to the next page, and only after
' the last column is printed does the row window move down and the column window restart at zero.
' The fields PageNo, RowBegin, ColBegin and NewPage carry the position between calls, so each call
' depends on the state the previous one left.
Imports C1.Win.C1FlexGrid

Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Draws the page that the fields describe, then sets e.HasMorePages to tell the print engine
    ''' whether to call again. Grid pixel widths are divided by 0.96 to get print widths, so a
    ''' 96-pixel column takes 100 units. Rows are a fixed 20 units high, and the body starts 70
    ''' units below the top margin.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Static, so the 9-point font is created on the first call and reused on every later page.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        Try
            Dim i As Integer
            Dim j As Integer
            Dim m As Integer   '当前页的列数
            Dim n As Integer   '当前页的行数

            Dim nowPageNo As Int16
            Dim PageBegin As Int16
            Dim PageEnd As Int16
            Dim intMerge As Int16
            Dim intMerge2 As Int16
            Dim intRow As Integer

            Dim isMerge As Boolean


            ' When a page range starts after the current page, pagination is run without drawing
            ' so that RowBegin, ColBegin and PageNo land on the first requested page. For PageNo 1
            ' and FromPage 3, the loop runs for pages 1 and 2 and leaves PageNo at 3.
            If e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                PageBegin = PageNo
                PageEnd = e.PageSettings.PrinterSettings.FromPage - 1
                For nowPageNo = PageBegin To PageEnd
                    m = 0
                    n = 0
                    NewPage = False
                    ' n counts row slots on the page, including the fixed heading rows. A margin
                    ' height of 900 gives (900 - 140) / 20 = 38 slots. When fewer rows remain, n
                    ' shrinks to the remaining count so the page stops at the grid's final row.
                    If (Me.C1FlexGrid1.Rows.Count - RowBegin) <= (e.MarginBounds.Height - 140) / 20 Then
                        n = Me.C1FlexGrid1.Rows.Count - RowBegin
                    Else
                        n = (e.MarginBounds.Height - 140) / 20
                    End If
                    ' This uses the same fitting test as the drawing loop below, so skipped pages
                    ' break at the same columns and rows as printed ones. Hidden columns with zero
                    ' width are passed over.
                    For i = ColBegin To Me.C1FlexGrid1.Cols.Count - 1
                        If Me.C1FlexGrid1.Cols(i).WidthDisplay > 0 Then
                            If m + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                                m = m + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96
                            Else
                                ColBegin = i
                                NewPage = True
                                Exit For
                            End If
                        End If
                        ' This is reached only when every remaining column fitted. Adding n - Rows.Fixed
                        ' makes the next page print from grid row RowBegin + n.
                        If i = Me.C1FlexGrid1.Cols.Count - 1 And RowBegin + n < Me.C1FlexGrid1.Rows.Count Then
                            ColBegin = 0
                            RowBegin = RowBegin + (n - Me.C1FlexGrid1.Rows.Fixed)
                            NewPage = True
                        End If
                    Next

                    PageNo = PageNo + 1
                Next nowPageNo
                ' Cleared so that the flag reflects only the page about to be drawn.
                NewPage = False
            End If
            ' Header block: the form title centred, then the status bar text with the ready word
            ' removed, the unit name on the left and the page number on the right.
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString(FrmMdi.Msg.Text.Replace("就绪", ""), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 38, e.MarginBounds.Width, 15), LeftAlign)
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign)
            m = 0
            j = 0
            n = 0
            ' Recomputed for the real page by the same rule as in the skip loop.
            If (Me.C1FlexGrid1.Rows.Count - RowBegin) <= (e.MarginBounds.Height - 140) / 20 Then
                n = Me.C1FlexGrid1.Rows.Count - RowBegin
            Else
                n = (e.MarginBounds.Height - 140) / 20
            End If
            ' Each visible column that still fits in the remaining width is drawn in full,
            ' headings first and then data rows, and its print width is added to m. The first
            ' column that does not fit becomes ColBegin of the next page.
            For i = ColBegin To Me.C1FlexGrid1.Cols.Count - 1
                If Me.C1FlexGrid1.Cols(i).WidthDisplay > 0 Then
                    If m + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                        intMerge = 0
                        ' Heading slots come straight from grid rows 0 to Rows.Fixed - 1, so they
                        ' repeat on every page whatever RowBegin is.
                        For intMerge2 = 0 To Me.C1FlexGrid1.Rows.Fixed - 1
                            ' isMerge is always True, so each branch below simply tests whether
                            ' its own condition holds.
                            isMerge = True
                            If isMerge = (Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c1 = Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c2) Then
                                ' When the row-0 cell of this column spans several rows, it is
                                ' drawn once as a tall box of (r2 - r1 + 1) * 20 units from the
                                ' first heading slot, showing the row-0 text.
                                If Me.C1FlexGrid1.GetMergedRange(0, i, False).r1 = Me.C1FlexGrid1.GetMergedRange(0, i, False).r2 Then
                                    '不存在合并单元格
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intMerge2, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(m + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20))
                                Else
                                    '存在合并纵向单元格
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(0, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, (Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).r2 - Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).r1 + 1) * 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(m + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, (Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).r2 - Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).r1 + 1) * 20))
                                End If
                            ElseIf isMerge = (Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c1 <> Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c2 And i < Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c2) Then
                                '存在合并横向单元格
                                If m + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 + Me.C1FlexGrid1.Cols(i + 1).WidthDisplay / 0.96 > e.MarginBounds.Width Then
                                    '下一个单元格为合并单元格
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intMerge2, i), Font9, Brushes.Black, New Rectangle(m - j + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 + j, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(m - j + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 + j, 20))
                                    j = 0
                                ElseIf Me.C1FlexGrid1.Cols(i + 1).WidthDisplay = 0 Then
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intMerge2, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20), CenterAlign)
                                    e.Graphics.DrawRectangle(LinePen, New Rectangle(m + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20))
                                    j = 0
                                Else
                                    j = j + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96
                                End If
                            ElseIf isMerge = (Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c1 <> Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c2 And i = Me.C1FlexGrid1.GetMergedRange(intMerge2, i, False).c2) Then
                                '存在合并横向单元格
                                e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intMerge2, i), Font9, Brushes.Black, New Rectangle(m - j + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, CInt(Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96) + j, 20), CenterAlign)
                                e.Graphics.DrawRectangle(LinePen, New Rectangle(m - j + e.PageSettings.Margins.Left + 2, intMerge2 * 20 + e.PageSettings.Margins.Top + 70, CInt(Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96) + j, 20))
                                j = 0
                            End If
                        Next

                        intMerge = 0
                        ' Slot intRow shows grid row intRow + RowBegin, so data starts at slot
                        ' Rows.Fixed. With 2 fixed rows and RowBegin 0, the first page shows grid
                        ' rows 2 to n - 1.
                        For intRow = Me.C1FlexGrid1.Rows.Fixed To n - 1
                            isMerge = True
                            If isMerge = (Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r1 = Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r2) Then
                                e.Graphics.DrawRectangle(LinePen, New Rectangle(m + e.PageSettings.Margins.Left + 2, intRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20))
                                '填格式
                                Select Case Me.C1FlexGrid1.GetCellStyleDisplay(intRow + RowBegin, i).TextAlign
                                    Case TextAlignEnum.LeftCenter
                                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intRow + RowBegin, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, intRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20), LeftAlign)
                                    Case TextAlignEnum.RightCenter
                                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intRow + RowBegin, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, intRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20), RightAlign)
                                    Case TextAlignEnum.CenterCenter
                                        ' Boolean columns print a check mark for True and leave
                                        ' False cells blank.
                                        If Me.C1FlexGrid1.Cols(i).DataType Is GetType(System.Boolean) = True And Me.C1FlexGrid1.GetDataDisplay(intRow + RowBegin, i) = "True" Then    '如果是布尔单元格且等于True,则显示"√"
                                            e.Graphics.DrawString("√", Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, intRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20), CenterAlign)
                                        ElseIf Me.C1FlexGrid1.Cols(i).DataType Is GetType(System.Boolean) = True And Me.C1FlexGrid1.GetDataDisplay(intRow + RowBegin, i) = "False" Then
                                            '不显示
                                        Else
                                            e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intRow + RowBegin, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, intRow * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, 20), CenterAlign)
                                        End If
                                End Select
                            ElseIf isMerge = (Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r1 <> Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r2 And intRow + RowBegin < Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r2) Then
                                intMerge = intMerge + 1
                            ElseIf isMerge = (Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r1 <> Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r2 And intRow + RowBegin = Me.C1FlexGrid1.GetMergedRange(intRow + RowBegin, i, False).r2) Then
                                e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(intRow + RowBegin, i), Font9, Brushes.Black, New Rectangle(m + e.PageSettings.Margins.Left + 2, (intRow - intMerge) * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, (intMerge + 1) * 20), LeftAlign)
                                e.Graphics.DrawRectangle(LinePen, New Rectangle(m + e.PageSettings.Margins.Left + 2, (intRow - intMerge) * 20 + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96, (intMerge + 1) * 20))
                                intMerge = 0
                            End If
                        Next

                        m = m + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96
                    Else
                        ColBegin = i
                        NewPage = True
                        Exit For
                    End If
                End If
                ' Rows move on by n - Rows.Fixed because the fixed slots are reused for headings.
                ' With n = 38 and 2 fixed rows, RowBegin goes from 0 to 36, so the next page's
                ' first data slot shows grid row 38.
                If i = Me.C1FlexGrid1.Cols.Count - 1 And RowBegin + n < Me.C1FlexGrid1.Rows.Count Then
                    ColBegin = 0
                    RowBegin = RowBegin + (n - Me.C1FlexGrid1.Rows.Fixed)
                    NewPage = True
                End If
            Next
            ' The outer frame sits 2 units outside the cells on each side. Its width is m plus 4
            ' units, where m is the total print width of the columns on this page.
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, m + 4, n * 20 + 4))                              '打印方框
            ' The footer sits right below the last slot: the print date on the left, the operator
            ' name centred and a fixed label on the right.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + n * 20 + 70, e.MarginBounds.Width, 30), LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + n * 20 + 70, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString("【萨博软件】", Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + n * 20 + 70, e.MarginBounds.Width, 30), RightAlign)
            ' The first matching case wins. If no page is pending, the job ends. Otherwise, in a
            ' page-range print, reaching ToPage ends it. Otherwise another page is requested and
            ' PageNo moves on. Both ending cases set the preview form's page count to PageNo.
            Select Case True
                Case True = Not NewPage
                    Me.Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case True = (e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo)               '当打印此页后结束
                    Me.Frm打印预览.PageCount.Text = PageNo
                    e.HasMorePages = False
                Case True = NewPage
                    NewPage = False
                    e.HasMorePages = True
                    PageNo = PageNo + 1
            End Select

        Catch ex As Exception
            ' The exception is only shown in a message box. HasMorePages keeps its default of
            ' False, so printing stops after this page.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
