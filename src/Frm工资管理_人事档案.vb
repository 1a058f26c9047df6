Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' 人事档案 commands that the first commit names in the designer but never handled: print, preview, page
''' setup, export, sort, filter, double-click and the SelChange handler its AddHandler calls.
''' </summary>
Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Pd As PrintDocument

    '选中行的相片显示在树下方
    Private Sub C1FlexGrid1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            PictureBox1.BackgroundImage = Nothing
            If C1FlexGrid1.Row > 0 And C1FlexGrid1.Row <= Dv1.Count Then
                If Not IsDBNull(Dv1(C1FlexGrid1.Row - 1)("相片")) Then
                    PictureBox1.BackgroundImage = Image.FromStream(New System.IO.MemoryStream(CType(Dv1(C1FlexGrid1.Row - 1)("相片"), Byte())))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        Try
            If C1FlexGrid1.Row > 0 Then 修改_Click(sender, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 排序_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 排序.Click
        Try
            Dim Frm As New Frm公共_排序
            Frm.Text = Me.Text
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            If IsNothing(Cmd.ExecuteScalar) = True Then
                Cmd = New OleDbCommand("INSERT INTO 排序(所属窗体) VALUES (?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Cmd.ExecuteNonQuery()
            End If
            For I As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(I).Visible = True And C1FlexGrid1.Cols(I).Width > 0 Then
                    Frm.C1FlexGrid1.Rows.Count += 1
                    Frm.C1FlexGrid1(Frm.C1FlexGrid1.Rows.Count - 1, 0) = C1FlexGrid1.Cols(I).Caption
                End If
            Next
            If Frm.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                If IsNothing(Cmd.ExecuteScalar) = False Then Dv1.Sort = Cmd.ExecuteScalar
                AddColor()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            C1FlexGrid1.Focus()
            NewFilter.FilterTable = MyTable
            NewFilter.Text = Me.Text
            If NewFilter.ShowDialog = DialogResult.OK Then
                Dv1.RowFilter = NewFilter.SQLresult
                C1FlexGrid1.Row = -1
                AddColor()
                FrmMdi.Msg.Text = "记录总数：" & C1FlexGrid1.Rows.Count - 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        Try
            Dim Dilog As New PageSetupDialog
            Dim Pd As New PrintDocument
            Dilog.Document = Pd
            Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Pd.DefaultPageSettings.Landscape = CBool(Myreader("横向"))
                Dim PPd As New PrintDocument
                PPd.PrinterSettings.PrinterName = Myreader("打印机")
                If PPd.PrinterSettings.IsValid = True Then Pd.PrinterSettings.PrinterName = CStr(Myreader("打印机"))
                For I As Int16 = 0 To Pd.PrinterSettings.PaperSizes.Count - 1
                    If Pd.PrinterSettings.PaperSizes(I).PaperName = Myreader("纸张") Then
                        Pd.DefaultPageSettings.PaperSize = Pd.PrinterSettings.PaperSizes(I)
                        Exit For
                    End If
                Next
                Pd.DefaultPageSettings.Margins = New Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
            End While
            Myreader.Close()
            If Dilog.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 所属窗体 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                If IsNothing(Cmd.ExecuteScalar) = False Then
                    Cmd = New OleDbCommand("UPDATE 页面设置 SET 横向=?,打印机=?,上=?,下=?,左=?,右=?,页宽=?,页高=?,纸张=? WHERE 所属窗体=?", FrmLogin.SystemCon)
                Else
                    Cmd = New OleDbCommand("INSERT INTO 页面设置(横向,打印机,上,下,左,右,页宽,页高,纸张,所属窗体) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                End If
                Cmd.Parameters.AddWithValue("@横向", Pd.DefaultPageSettings.Landscape)
                Cmd.Parameters.AddWithValue("@打印机", Dilog.PrinterSettings.PrinterName)
                Cmd.Parameters.AddWithValue("@上", CInt(Pd.DefaultPageSettings.Margins.Top / 3.937))
                Cmd.Parameters.AddWithValue("@下", CInt(Pd.DefaultPageSettings.Margins.Bottom / 3.937))
                Cmd.Parameters.AddWithValue("@左", CInt(Pd.DefaultPageSettings.Margins.Left / 3.937))
                Cmd.Parameters.AddWithValue("@右", CInt(Pd.DefaultPageSettings.Margins.Right / 3.937))
                Cmd.Parameters.AddWithValue("@页宽", CInt(Pd.DefaultPageSettings.PaperSize.Width / 3.937))
                Cmd.Parameters.AddWithValue("@页高", CInt(Pd.DefaultPageSettings.PaperSize.Height / 3.937))
                Cmd.Parameters.AddWithValue("@纸张", Pd.DefaultPageSettings.PaperSize.PaperName)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '打印和打印预览共用，按命令名区分
    Private Sub 打印预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 打印预览.Click
        Try
            Frm打印预览 = New Frm打印预览
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit
            PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
            Pd = New PrintDocument
            Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Pd.DefaultPageSettings.Landscape = Myreader("横向")
                Dim pdc As New PrintDocument
                pdc.PrinterSettings.PrinterName = Myreader("打印机")
                If pdc.PrinterSettings.IsValid = True Then Pd.DefaultPageSettings.PrinterSettings.PrinterName = Myreader("打印机")
                Pd.DefaultPageSettings.PaperSize = New PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
                Pd.DefaultPageSettings.Margins = New Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
            End While
            Myreader.Close()
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            Select Case e.CallerLink.Command.Name
                Case "打印预览"
                    Frm打印预览.PrintPreviewControl1.Document = Pd
                    If Frm打印预览.ShowDialog = Windows.Forms.DialogResult.OK Then
                        PageNo = 1 : ColBegin = 0 : RowBegin = 0
                        Dim PrintDialog1 As New PrintDialog
                        PrintDialog1.Document = Pd
                        PrintDialog1.AllowSomePages = True
                        PrintDialog1.PrinterSettings.MinimumPage = 1
                        PrintDialog1.PrinterSettings.MaximumPage = Frm打印预览.PageCount.Text
                        PrintDialog1.PrinterSettings.FromPage = PrintDialog1.PrinterSettings.MinimumPage
                        PrintDialog1.PrinterSettings.ToPage = PrintDialog1.PrinterSettings.MaximumPage
                        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then Pd.Print()
                    End If
                Case "打印"
                    Dim Dig As New PrintDialog
                    Dig.Document = Pd
                    If Dig.ShowDialog = Windows.Forms.DialogResult.OK Then Pd.Print()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim SaveFile As New SaveFileDialog
            SaveFile.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            SaveFile.AddExtension = True
            SaveFile.FileName = Me.Text
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case SaveFile.FilterIndex
                    Case 1
                        Dim xlBook As New C1.C1Excel.C1XLBook
                        Dim xlSheet As C1.C1Excel.XLSheet = xlBook.Sheets(0)
                        xlSheet.Name = Me.Text
                        '隐藏列和相片列不导出
                        Dim X As Integer = 0
                        For C As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                            If C1FlexGrid1.Cols(C).Visible And C1FlexGrid1.Cols(C).DataType IsNot GetType(Byte()) Then
                                xlSheet(0, X).Value = C1FlexGrid1.Cols(C).Caption
                                xlSheet.Columns(X).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(C).Width)
                                For R As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                                    If C1FlexGrid1.Cols(C).DataType Is GetType(Date) And C1FlexGrid1(R, C) & "" <> "" Then
                                        xlSheet(R, X).Value = Format(C1FlexGrid1(R, C), "d")
                                    Else
                                        xlSheet(R, X).Value = C1FlexGrid1(R, C)
                                    End If
                                Next
                                X += 1
                            End If
                        Next
                        xlBook.Save(SaveFile.FileName)
                    Case 2
                        C1FlexGrid1.SaveGrid(SaveFile.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
