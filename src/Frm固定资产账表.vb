Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

' The commands of the report window and the history navigation of 变动历史记录表, joined as their
' siblings in Frm固定资产_固定资产管理 and Frm财务处理_账簿 do it.
Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' FrmMain retitles this one default window for every report link, but Shown runs only once, so
    ''' a retitle of the open window builds the new report.
    ''' </summary>
    Private Sub Frm固定资产账表_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            If Me.Visible Then 重新载入()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '清除上一张报表留下的表格和命令状态，再按标题重新生成报表
    Private Sub 重新载入()
        卡片.Visible = False
        最前.Visible = False : 上一.Visible = False : 下一.Visible = False : 最后.Visible = False
        Frm固定资产变动情况表.LblItem.Text = "汇总项目："
        Frm固定资产变动情况表.包括本期已清理的卡片.Visible = True
        Frm固定资产明细账.CheckBox1.Visible = False
        C1FlexGrid1.DataSource = Nothing
        C1FlexGrid1.Rows.Fixed = 1
        C1FlexGrid1.Rows(0).AllowMerging = False
        C1FlexGrid1.AllowMerging = AllowMergingEnum.None
        C1FlexGrid1.Cols.Frozen = 0
        Frm固定资产账表_Shown(Me, EventArgs.Empty)
    End Sub

    '过滤：重新选择报表条件（卡片查询、固定资产清单为过滤条件）
    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            重新载入()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '变动历史记录表：所选资产截止期间为止的各张卡片
    Private Sub AddMx()
        Try
            最前.Enabled = MxRowSel > 0
            上一.Enabled = MxRowSel > 0
            下一.Enabled = MxRowSel < MxTable.Rows.Count - 1
            最后.Enabled = MxRowSel < MxTable.Rows.Count - 1
            Adp = New OleDbDataAdapter
            Adp.SelectCommand = New OleDbCommand("SELECT 会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,减值准备,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额," & _
                "预计使用期数,已使用期间数,开始使用日期,折旧方法,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM 固定资产 WHERE 资产编码=? AND 会计期间<=? ORDER BY 变动日期", FrmLogin.SystemCon)
            If MxTable.Rows.Count > 0 Then
                Adp.SelectCommand.Parameters.AddWithValue("@资产编码", MxTable.Rows(MxRowSel)("资产编码").ToString)
                FrmMdi.Msg.Text = "资产编码：" & MxTable.Rows(MxRowSel)("资产编码").ToString & "    资产名称：" & MxTable.Rows(MxRowSel)("资产名称").ToString
            Else
                Adp.SelectCommand.Parameters.AddWithValue("@资产编码", "")
                FrmMdi.Msg.Text = ""
            End If
            Adp.SelectCommand.Parameters.AddWithValue("@会计期间", Val(Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "")))
            FilterTable = New DataTable("变动历史记录表")
            Adp.Fill(FilterTable)
            AddFlex()
            ' 未变动项目合并显示: equal values of successive cards merge into one cell.
            If Frm固定资产明细账.CheckBox1.Checked Then
                C1FlexGrid1.AllowMerging = AllowMergingEnum.Free
                For I As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                    C1FlexGrid1.Cols(I).AllowMerging = True
                Next
            Else
                C1FlexGrid1.AllowMerging = AllowMergingEnum.None
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 选择_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 最前.Click, 上一.Click, 下一.Click, 最后.Click
        Try
            Select Case e.CallerLink.Command.Name
                Case "最前"
                    MxRowSel = 0
                Case "上一"
                    MxRowSel -= 1
                Case "下一"
                    MxRowSel += 1
                Case "最后"
                    MxRowSel = MxTable.Rows.Count - 1
            End Select
            AddMx()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 冻结列_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Try
            Dim x As String
            x = InputBox("冻结列：", , C1FlexGrid1.Cols.Frozen)
            If x = "" Then Exit Sub
            If CDbl(x) < 0 Then Exit Sub
            C1FlexGrid1.Cols.Frozen = CInt(x)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 列属性_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            Dim Newfrm As New Frm列属性
            Newfrm.Text = Text
            If Newfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FieldSet()
            End If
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
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
            Frm打印预览 = New Frm打印预览
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit
            PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
            Pd = New PrintDocument
            Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 where 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Pd.DefaultPageSettings.Landscape = Myreader("横向")
                Dim pdc As New PrintDocument
                pdc.PrinterSettings.PrinterName = Myreader("打印机")
                If pdc.PrinterSettings.IsValid = True Then Pd.DefaultPageSettings.PrinterSettings.PrinterName = Myreader("打印机")
                Pd.DefaultPageSettings.PaperSize = New Printing.PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
                Pd.DefaultPageSettings.Margins = New Printing.Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
            End While
            Myreader.Close()
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            Select Case e.CallerLink.Command.Name
                Case "预览"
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

    '页面设置：列表打印和预览所用的页面设置，按窗体标题保存，预览时读出
    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        Try
            Dim Dilog As New PageSetupDialog
            Dim Pd As New Printing.PrintDocument
            Dilog.Document = Pd
            Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Pd.DefaultPageSettings.Landscape = CBool(Myreader("横向"))
                Dim PPd As New Printing.PrintDocument
                PPd.PrinterSettings.PrinterName = Myreader("打印机")
                If PPd.PrinterSettings.IsValid = True Then Pd.PrinterSettings.PrinterName = CStr(Myreader("打印机"))
                For I As Int16 = 0 To Pd.PrinterSettings.PaperSizes.Count - 1
                    If Pd.PrinterSettings.PaperSizes(I).PaperName = Myreader("纸张") Then
                        Pd.DefaultPageSettings.PaperSize = Pd.PrinterSettings.PaperSizes(I)
                        Exit For
                    End If
                Next
                Pd.DefaultPageSettings.Margins = New Printing.Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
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
                ' Stored in millimetres, as the card's page setup does.
                For Each 参数值 As Object In New Object() {Pd.DefaultPageSettings.Landscape, Dilog.PrinterSettings.PrinterName, CInt(Pd.DefaultPageSettings.Margins.Top / 3.937), CInt(Pd.DefaultPageSettings.Margins.Bottom / 3.937), CInt(Pd.DefaultPageSettings.Margins.Left / 3.937), CInt(Pd.DefaultPageSettings.Margins.Right / 3.937), CInt(Pd.DefaultPageSettings.PaperSize.Width / 3.937), CInt(Pd.DefaultPageSettings.PaperSize.Height / 3.937), Pd.DefaultPageSettings.PaperSize.PaperName, Me.Text}
                    Cmd.Parameters.AddWithValue("?", 参数值)
                Next
                Cmd.ExecuteNonQuery()
            End If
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
                Select Case SaveFile.FilterIndex   '用户指定的类型
                    Case 1 'Microsoft Excel(*.xls)|*.xls 
                        Dim xlBook As New C1.C1Excel.C1XLBook
                        Dim xlSheet As C1.C1Excel.XLSheet
                        xlSheet = xlBook.Sheets(0)
                        xlSheet.Name = Me.Text

                        For C As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                            xlSheet(0, C).Value = C1FlexGrid1.Cols(C).Caption
                            xlSheet.Columns(C).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(C).Width)
                            xlSheet.Columns(C).Visible = C1FlexGrid1.Cols(C).Visible

                            For R As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                                If (C1FlexGrid1.Cols(C).Visible And C1FlexGrid1.Cols(C).DataType.ToString <> "System.Byte[]") Then
                                    If C1FlexGrid1.Cols(C).DataType Is GetType(Date) And C1FlexGrid1(R, C).ToString <> "" Then
                                        xlSheet(R, C).Value = Format(C1FlexGrid1(R, C), "d")
                                    Else
                                        xlSheet(R, C).Value = C1FlexGrid1(R, C)
                                    End If
                                End If
                            Next

                        Next
                        xlBook.Save(SaveFile.FileName)
                    Case 2 'Text Files (*.txt)|*.txt 
                        C1FlexGrid1.SaveGrid(SaveFile.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 卡片页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 卡片页面设置.Click
        Call New 固定资产卡片打印(Me, C1FlexGrid1, Frm卡片).页面设置()
    End Sub

    Private Sub 卡片预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 卡片预览.Click, 卡片打印.Click
        Call New 固定资产卡片打印(Me, C1FlexGrid1, Frm卡片).打印(e.CallerLink.Command.Name)
    End Sub
End Class
