Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' 人事档案 commands that the first commit names in the designer but never handled: print, preview, page
''' setup, export, sort, filter, double-click and the SelChange handler its AddHandler calls.
''' </summary>
Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Print document built anew for each print or preview command; its BeginPrint handler resets
    ''' the paging fields that Pd_PrintPage advances from one page to the next.
    ''' </summary>
    Dim Pd As PrintDocument

    '选中行的相片显示在树下方
    Private Sub C1FlexGrid1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Clearing first means a row without a photo, or a failed decode, leaves the box empty
            ' instead of showing the previous row's photo.
            PictureBox1.BackgroundImage = Nothing
            ' Grid row 0 is the header, so grid row N maps to Dv1 index N - 1; the Count bound
            ' skips grid rows past the end of the view.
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
            ' Opens the 修改 command for a data row; the header row and "no selection" (Row -1) are
            ' ignored.
            If C1FlexGrid1.Row > 0 Then 修改_Click(sender, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 排序_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 排序.Click
        Try
            Dim Frm As New Frm公共_排序
            Frm.Text = Me.Text
            ' Makes sure a 排序 row exists for this form, keyed by the window title, because the
            ' sort expression is read back from that row after the dialog closes.
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            If IsNothing(Cmd.ExecuteScalar) = True Then
                Cmd = New OleDbCommand("INSERT INTO 排序(所属窗体) VALUES (?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Cmd.ExecuteNonQuery()
            End If
            ' Only visible columns with a non-zero width are offered as sort keys, one caption per
            ' added row of the dialog's grid.
            For I As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(I).Visible = True And C1FlexGrid1.Cols(I).Width > 0 Then
                    Frm.C1FlexGrid1.Rows.Count += 1
                    Frm.C1FlexGrid1(Frm.C1FlexGrid1.Rows.Count - 1, 0) = C1FlexGrid1.Cols(I).Caption
                End If
            Next
            If Frm.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                ' The stored text is used directly as the DataView sort expression, then AddColor
                ' runs again on the reordered rows.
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
                ' Row -1 clears the selection, since the old row index may now point at a
                ' different record.
                C1FlexGrid1.Row = -1
                AddColor()
                ' Rows.Count counts the header row, so 21 grid rows show a total of 20 records.
                FrmMdi.Msg.Text = "记录总数：" & C1FlexGrid1.Rows.Count - 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        窗口打印.页面设置(Me.Text)
    End Sub

    '打印和打印预览共用，按命令名区分
    Private Sub 打印预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 打印预览.Click
        Try
            Frm打印预览 = New Frm打印预览
            ' These shared formats are used by Pd_PrintPage for left, right and centred text;
            ' LineLimit leaves out a line that would only partly fit its rectangle.
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit
            Pd = 窗口打印.打印文档(Me.Text)
            ' PageNo, ColBegin, RowBegin and NewPage are fields, so without this reset a second
            ' print job would continue from where the previous one stopped.
            AddHandler Pd.BeginPrint, Sub()
                                          PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
                                      End Sub
            ' A new Pd is created on every call, so the handlers do not pile up on one document.
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            窗口打印.输出(Pd, Frm打印预览, e.CallerLink.Command.Name = "打印预览")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim SaveFile As New SaveFileDialog
            ' FilterIndex 1 writes an Excel book through C1XLBook, and FilterIndex 2 writes
            ' tab-separated Unicode text through SaveGrid.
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
                                ' Excel column widths are in twips, so the grid's pixel widths are
                                ' converted.
                                xlSheet.Columns(X).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(C).Width)
                                ' Grid row R is written to sheet row R, so the header captions
                                ' stay in sheet row 0.
                                For R As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                                    ' Appending "" turns a null cell into an empty string, so
                                    ' empty date cells fall through to the else branch and are
                                    ' written unchanged.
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
                        ' IncludeFixedCells keeps the header row in the text file.
                        C1FlexGrid1.SaveGrid(SaveFile.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
