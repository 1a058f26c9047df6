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
        ' The Visible test stops a retitle made before the window is shown from building a report;
        ' the first build comes from Shown.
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
        ' Controls on the shared condition forms, and the grid's binding, merging, fixed rows and
        ' frozen columns, are put back to one starting state whichever report ran before, then the
        ' Shown handler builds the report for the current title.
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
        ' The navigation buttons are enabled from MxRowSel before loading: at row 0 最前 and 上一 are
        ' off, and at the last row 下一 and 最后 are off. With 5 rows and MxRowSel 4, only 最前 and 上一
        ' stay on.
        Try
            最前.Enabled = MxRowSel > 0
            上一.Enabled = MxRowSel > 0
            下一.Enabled = MxRowSel < MxTable.Rows.Count - 1
            最后.Enabled = MxRowSel < MxTable.Rows.Count - 1
            ' The query returns every card of the selected asset up to 截止期间, oldest change first;
            ' 净额 is computed from the 净值 alias defined just before it.
            Adp = New OleDbDataAdapter
            Adp.SelectCommand = New OleDbCommand("SELECT 会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,减值准备,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额," & _
                "预计使用期数,已使用期间数,开始使用日期,折旧方法,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM 固定资产 WHERE 资产编码=? AND 会计期间<=? ORDER BY 变动日期", FrmLogin.SystemCon)
            ' With an empty MxTable the code parameter is empty text and the status line is
            ' cleared, instead of reading row MxRowSel.
            If MxTable.Rows.Count > 0 Then
                Adp.SelectCommand.Parameters.AddWithValue("@资产编码", MxTable.Rows(MxRowSel)("资产编码").ToString)
                FrmMdi.Msg.Text = "资产编码：" & MxTable.Rows(MxRowSel)("资产编码").ToString & "    资产名称：" & MxTable.Rows(MxRowSel)("资产名称").ToString
            Else
                Adp.SelectCommand.Parameters.AddWithValue("@资产编码", "")
                FrmMdi.Msg.Text = ""
            End If
            ' The 截止期间 text becomes the number yyyy.MM and is compared with 会计期间 using <=.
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
            ' The clicked command's name sets the new MxRowSel. 上一 and 下一 step by one and rely on
            ' AddMx having disabled them at the ends.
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
            ' The current frozen count is offered as the default. Cancel or empty input returns
            ' empty text and changes nothing, a negative number is ignored, and text that is not a
            ' number makes CDbl throw into the Catch. CInt rounds a fraction such as 2.5 to 2.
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
            ' The dialog gets this window's title, the same key the other settings use, and
            ' FieldSet runs only when the dialog returns OK.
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
            ' A 排序 row keyed by the window title is created first if it is missing, so the sort
            ' dialog has a row to store its result for this report.
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            If IsNothing(Cmd.ExecuteScalar) = True Then
                Cmd = New OleDbCommand("INSERT INTO 排序(所属窗体) VALUES (?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Cmd.ExecuteNonQuery()
            End If
            ' The sort dialog lists the captions of columns that are visible and wider than 0, one
            ' caption per added row.
            For I As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(I).Visible = True And C1FlexGrid1.Cols(I).Width > 0 Then
                    Frm.C1FlexGrid1.Rows.Count += 1
                    Frm.C1FlexGrid1(Frm.C1FlexGrid1.Rows.Count - 1, 0) = C1FlexGrid1.Cols(I).Caption
                End If
            Next
            If Frm.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                ' The stored 排序结果 text becomes the view's sort only after OK; with no row found,
                ' the view's sort is left as it was.
                If IsNothing(Cmd.ExecuteScalar) = False Then Dv1.Sort = Cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
            ' A new preview form is made for every print or preview, and the three StringFormats
            ' that Pd_PrintPage uses are set to vertically centred, LineLimit text.
            Frm打印预览 = New Frm打印预览
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit
            Pd = 窗口打印.打印文档(Me.Text)
            ' BeginPrint resets the page number, the starting row and column and the page-break
            ' flag, so every print or preview run starts at page 1 from the grid's top-left cell.
            AddHandler Pd.BeginPrint, Sub()
                                          PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
                                      End Sub
            ' The last argument of 输出 is True only for the 预览 command.
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            窗口打印.输出(Pd, Frm打印预览, e.CallerLink.Command.Name = "预览")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '页面设置：列表打印和预览所用的页面设置，按窗体标题保存，预览时读出
    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        窗口打印.页面设置(Me.Text)
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim SaveFile As New SaveFileDialog
            SaveFile.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            SaveFile.AddExtension = True
            SaveFile.FileName = Me.Text
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' FilterIndex counts from 1 in the order of Filter: 1 is Excel and 2 is
                ' tab-separated text.
                Select Case SaveFile.FilterIndex   '用户指定的类型
                    Case 1 'Microsoft Excel(*.xls)|*.xls 
                        Dim xlBook As New C1.C1Excel.C1XLBook
                        Dim xlSheet As C1.C1Excel.XLSheet
                        xlSheet = xlBook.Sheets(0)
                        xlSheet.Name = Me.Text

                        ' Sheet row 0 holds the captions, and grid row R goes to sheet row R.
                        ' Hidden columns and byte-array columns get a width and visibility but no
                        ' cells, and non-empty dates are written as short-date text.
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
                        ' The text file is tab-separated Unicode and includes the fixed header
                        ' cells.
                        C1FlexGrid1.SaveGrid(SaveFile.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 卡片页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 卡片页面设置.Click
        ' Card page setup and card printing both hand this window, its grid and Frm卡片 to 固定资产卡片打印.
        Call New 固定资产卡片打印(Me, C1FlexGrid1, Frm卡片).页面设置()
    End Sub

    Private Sub 卡片预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 卡片预览.Click, 卡片打印.Click
        Call New 固定资产卡片打印(Me, C1FlexGrid1, Frm卡片).打印(e.CallerLink.Command.Name)
    End Sub
End Class
