' Prints fixed-asset cards, one page per grid data row, with the card layout taken from where the
' controls sit on the card form. 页面设置 keeps the printer, paper and margins in the 页面设置 row named
' 固定资产卡片, and 打印 rebuilds a document from that row before previewing or printing. CardPd_PrintPage
' turns the shared PageNo into the grid row to draw. The preview's run writes the page count into
' Frm打印预览.PageCount, which then bounds the print dialog's page range. Sizes are stored in
' millimetres and converted with 3.937 hundredths of an inch per millimetre.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

''' <summary>
''' 固定资产卡片的页面设置、预览和打印，固定资产管理与固定资产账表（卡片查询）共用：网格的每一行打一张卡片，
''' 版式取自卡片窗体（Frm固定资产_固定资产卡片）上各控件的位置。
''' </summary>
Friend Class 固定资产卡片打印
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Its Text decides how card control names map to grid columns.
    ''' </summary>
    Dim 窗口 As Form
    Dim Grid As C1FlexGrid
    ''' <summary>
    ''' Only the positions, sizes, TabIndex and label texts of this form's controls are read; its
    ''' data is not.
    ''' </summary>
    Dim Frm卡片 As Frm固定资产_固定资产卡片
    Dim LeftAlign As New StringFormat
    Dim RightAlign As New StringFormat
    Dim CenterAlign As New StringFormat
    ''' <summary>
    ''' The grid row being drawn, and so also the page number, because row 0 is the header. Both
    ''' document runs share this field, so it is reset before each run.
    ''' </summary>
    Dim PageNo As Integer
    Dim LinePen As New Pen(Color.Black, 0.25F)
    Dim Frm打印预览 As Frm打印预览
    Dim Pd As Printing.PrintDocument

    ''' <summary>
    ''' Holds the three references for later calls to 页面设置 and 打印.
    ''' </summary>
    Sub New(ByVal 窗口 As Form, ByVal Grid As C1FlexGrid, ByVal Frm卡片 As Frm固定资产_固定资产卡片)
        Me.窗口 = 窗口
        Me.Grid = Grid
        Me.Frm卡片 = Frm卡片
    End Sub

    ''' <summary>卡片的页面设置，存在 页面设置 表中所属窗体为“固定资产卡片”的一行。</summary>
    Sub 页面设置()
        Try
            Dim Dilog As New PageSetupDialog
            Dim Pd As New Printing.PrintDocument
            Dilog.Document = Pd
            Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张 FROM 页面设置 where 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' Settings such as landscape, printer and margins are applied to the throwaway
            ' document Pd. With no stored row, the dialog opens on the document's defaults.
            While Myreader.Read
                Pd.DefaultPageSettings.Landscape = CBool(Myreader("横向"))
                ' A second document tests the stored printer name, so an invalid name leaves Pd on
                ' its default printer.
                Dim PPd As New Printing.PrintDocument
                PPd.PrinterSettings.PrinterName = Myreader("打印机")
                If PPd.PrinterSettings.IsValid = True Then
                    Pd.PrinterSettings.PrinterName = CStr(Myreader("打印机"))
                End If
                ' The stored paper is matched by name among this printer's sizes; if no size
                ' matches, the default paper stays.
                For I As Int16 = 0 To Pd.PrinterSettings.PaperSizes.Count - 1
                    If Pd.PrinterSettings.PaperSizes(I).PaperName = Myreader("纸张") Then
                        Pd.DefaultPageSettings.PaperSize = Pd.PrinterSettings.PaperSizes(I)
                        Exit For
                    End If
                Next
                ' Millimetres become hundredths of an inch. For example, 20 mm gives 78.74, which
                ' becomes 79.
                Pd.DefaultPageSettings.Margins = New Printing.Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
            End While
            Myreader.Close()
            If Dilog.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 所属窗体 FROM 页面设置 WHERE 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
                ' ExecuteScalar gives Nothing when no 固定资产卡片 row exists, so the first save inserts
                ' a row and later saves update it.
                If IsNothing(Cmd.ExecuteScalar) = False Then
                    ' Values go back to millimetres; for example, 100 hundredths gives 25.4,
                    ' stored as 25. Page width and height are saved too, because 打印 builds the
                    ' paper size from them rather than by name.
                    Cmd = New OleDbCommand("UPDATE 页面设置 SET 横向=" & Pd.DefaultPageSettings.Landscape.ToString & ",打印机=?,上=" & CInt(Pd.DefaultPageSettings.Margins.Top / 3.937).ToString & ",下=" & CInt(Pd.DefaultPageSettings.Margins.Bottom / 3.937).ToString & ",左=" & CInt(Pd.DefaultPageSettings.Margins.Left / 3.937).ToString & ",右=" & CInt(Pd.DefaultPageSettings.Margins.Right / 3.937).ToString & ",页宽=" & CInt(Pd.DefaultPageSettings.PaperSize.Width / 3.937).ToString & ",页高=" & CInt(Pd.DefaultPageSettings.PaperSize.Height / 3.937).ToString & ",纸张=?" & " WHERE 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
                Else
                    Cmd = New OleDbCommand("INSERT INTO 页面设置(所属窗体,横向,打印机,上,下,左,右,页宽,页高,纸张) VALUES ('固定资产卡片','" & CInt(Pd.DefaultPageSettings.Landscape).ToString & "',?,'" & CInt(Pd.DefaultPageSettings.Margins.Top / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.Margins.Bottom / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.Margins.Left / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.Margins.Right / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.PaperSize.Width / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.PaperSize.Height / 3.937).ToString & "',?)", FrmLogin.SystemCon)
                End If
                ' OleDb binds ? parameters by position, so 打印机 must be added before 纸张 to match
                ' both statements.
                Cmd.Parameters.AddWithValue("@打印机", Dilog.PrinterSettings.PrinterName)
                Cmd.Parameters.AddWithValue("@纸张", Pd.DefaultPageSettings.PaperSize.PaperName)
                Cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>网格每一行打一张卡片；命令为“卡片预览”时先预览，否则直接选打印机打印。</summary>
    Sub 打印(ByVal 命令 As String)
        Try
            ' Nothing is printed unless a data row is selected. Even then, every data row is
            ' printed, starting from row 1.
            If Grid.RowSel > 0 Then
                Frm打印预览 = New Frm打印预览
                LeftAlign.Alignment = StringAlignment.Near
                LeftAlign.LineAlignment = StringAlignment.Center
                LeftAlign.FormatFlags = StringFormatFlags.LineLimit
                RightAlign.Alignment = StringAlignment.Far
                RightAlign.LineAlignment = StringAlignment.Center
                RightAlign.FormatFlags = StringFormatFlags.LineLimit
                CenterAlign.Alignment = StringAlignment.Center
                CenterAlign.LineAlignment = StringAlignment.Center
                CenterAlign.FormatFlags = StringFormatFlags.LineLimit
                Pd = New Printing.PrintDocument
                Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 where 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    Pd.DefaultPageSettings.Landscape = CBool(Myreader("横向"))
                    Dim PPd As New Printing.PrintDocument
                    PPd.PrinterSettings.PrinterName = Myreader("打印机")
                    If PPd.PrinterSettings.IsValid = True Then
                        Pd.DefaultPageSettings.PrinterSettings.PrinterName = CStr(Myreader("打印机"))
                    End If
                    ' The paper is built from the stored name and size, 页宽 and 页高 in millimetres,
                    ' without looking up the printer's own paper list.
                    Pd.DefaultPageSettings.PaperSize = New Printing.PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
                    Pd.DefaultPageSettings.Margins = New Printing.Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
                End While
                Myreader.Close()
                PageNo = 1
                AddHandler Pd.PrintPage, AddressOf CardPd_PrintPage
                Frm打印预览.PrintPreviewControl1.Document = Pd
                PageNo = 1
                If 命令 = "卡片预览" Then
                    If Frm打印预览.ShowDialog = DialogResult.OK Then
                        Dim dialog1 As New PrintDialog
                        dialog1.Document = Pd
                        dialog1.AllowSomePages = True
                        dialog1.PrinterSettings.MinimumPage = 1
                        ' PageCount was written by the last PrintPage of the preview's run, so the
                        ' range offered is 1 to the number of data rows that were previewed.
                        dialog1.PrinterSettings.MaximumPage = Frm打印预览.PageCount.Text
                        dialog1.PrinterSettings.FromPage = dialog1.PrinterSettings.MinimumPage
                        dialog1.PrinterSettings.ToPage = dialog1.PrinterSettings.MaximumPage
                        ' The preview's run left PageNo at its last row, so it is reset before
                        ' printing.
                        PageNo = 1
                        If dialog1.ShowDialog = DialogResult.OK Then Pd.Print()
                    End If
                Else
                    ' Without a preview, the dialog has no page range, so every row is printed.
                    Dim dialog As New PrintDialog
                    dialog.Document = Pd
                    If dialog.ShowDialog = DialogResult.OK Then
                        Pd.Print()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub CardPd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Static keeps one font across all pages and both runs.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        Try
            ' Jumps to FromPage when the user chose a page range. For example, with FromPage 3 and
            ' PageNo 1, the loop runs twice and PageNo becomes 3, so row 3 is drawn first.
            If e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                For I As Int16 = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    PageNo += 1
                Next
            End If
            e.Graphics.DrawString(FrmMdi.单位名称.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 20), CenterAlign)
            e.Graphics.DrawString("固 定 资 产 卡 片", New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 20, e.MarginBounds.Width, 30), CenterAlign)
            ' Two lines under the title, 214 units wide and centred in the margins, with 2 units
            ' between them.
            e.Graphics.DrawLine(LinePen, CSng(e.MarginBounds.Width / 2 - 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 46, CSng(e.MarginBounds.Width / 2 + 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 46)
            e.Graphics.DrawLine(LinePen, CSng(e.MarginBounds.Width / 2 - 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 48, CSng(e.MarginBounds.Width / 2 + 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 48)
            ' The width of the label just drawn. The next value box is widened to the left by this
            ' width, so one rectangle frames both the label and its value.
            Dim h As Double
            ' Controls are taken in TabIndex order from 0 to 49; controls with higher TabIndex
            ' values are not printed.
            For I As Int16 = 0 To 49
                For J As Int16 = 0 To Frm卡片.Controls.Count - 1
                    If Frm卡片.Controls(J).TabIndex = I Then
                        ' An odd TabIndex marks a value box, and an even one marks its label. Take
                        ' a label at Left 30, Width 60 with TabIndex 2, then a box at Left 90,
                        ' Width 100 with TabIndex 3. The frame then starts at Left 30 and is 158
                        ' wide.
                        If I / 2 <> I \ 2 Then
                            e.Graphics.DrawRectangle(LinePen, New Rectangle((e.PageSettings.Margins.Left + Frm卡片.Controls(J).Left - h), e.PageSettings.Margins.Top - 60 + Frm卡片.Controls(J).Top, (Frm卡片.Controls(J).Width - 2 + h), (Frm卡片.Controls(J).Height - 1)))
                            ' In the 固定资产增加 window, the grid names these columns 增加方式 and 入账日期,
                            ' where the card form uses 变动方式 and 变动日期.
                            If 窗口.Text = "固定资产增加" Then
                                e.Graphics.DrawString(Grid.GetDataDisplay(PageNo, Grid.Cols.IndexOf(Frm卡片.Controls(J).Name.Replace("变动方式", "增加方式").Replace("变动日期", "入账日期"))), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + Frm卡片.Controls(J).Left, e.PageSettings.Margins.Top - 60 + Frm卡片.Controls(J).Top, (Frm卡片.Controls(J).Width), (Frm卡片.Controls(J).Height - 1)), LeftAlign)
                            Else
                                e.Graphics.DrawString(Grid.GetDataDisplay(PageNo, Grid.Cols.IndexOf(Frm卡片.Controls(J).Name)), Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + Frm卡片.Controls(J).Left, e.PageSettings.Margins.Top - 60 + Frm卡片.Controls(J).Top, (Frm卡片.Controls(J).Width), (Frm卡片.Controls(J).Height - 1)), LeftAlign)
                            End If
                            h = 0
                        Else
                            h = Frm卡片.Controls(J).Width
                            e.Graphics.DrawString(Frm卡片.Controls(J).Text, Font9, Brushes.Black, New Rectangle((e.PageSettings.Margins.Left + Frm卡片.Controls(J).Left), e.PageSettings.Margins.Top - 60 + Frm卡片.Controls(J).Top, (Frm卡片.Controls(J).Width + 10), (Frm卡片.Controls(J).Height - 1)), LeftAlign)
                        End If
                    End If
                Next
            Next
            ' A fixed outer frame around the card body, in the form's coordinates shifted by the
            ' same margins.
            e.Graphics.DrawRectangle(LinePen, New Rectangle((e.PageSettings.Margins.Left + 21), e.PageSettings.Margins.Top + 73, 694, 274))
            ' The footer puts the date, the reviewer and the preparer at 0, 40% and 80% of the
            ' margin width.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 347, (e.MarginBounds.Width / 5), 30), LeftAlign)
            e.Graphics.DrawString("复核：" & Grid.Rows(PageNo)("审核人").ToString, Font9, Brushes.Black, New Rectangle((e.PageSettings.Margins.Left + e.MarginBounds.Width * 0.4), e.PageSettings.Margins.Top + 347, (e.MarginBounds.Width / 5), 30), LeftAlign)
            e.Graphics.DrawString("制单：" & Grid.Rows(PageNo)("制单人").ToString, Font9, Brushes.Black, New Rectangle((e.PageSettings.Margins.Left + e.MarginBounds.Width * 0.8), e.PageSettings.Margins.Top + 347, (e.MarginBounds.Width / 5), 30), LeftAlign)
            ' The last data row ends the document. For example, with a header and three data rows,
            ' pages 1 to 3 are printed and PageCount becomes 3.
            If True = (PageNo >= Grid.Rows.Count - 1) Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False
            ElseIf True = (e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo) Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False
            Else
                e.HasMorePages = True
                PageNo += 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
