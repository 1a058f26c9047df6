' Handles three toolbar actions for the asset grid: recording a disposal, opening a voucher for
' the selected entry, and previewing or printing the list. The clearance and voucher actions both
' map the grid's selected row to the row of Dv1 just above it. A disposal is saved as a copied
' asset row inserted back into 固定资产. The print path loads saved page settings for this form into a
' shared PrintDocument and resets the form-level paging counters before each run.
Option Explicit On
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing

Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 清理_Click(sender As System.Object, e As C1.Win.C1Command.ClickEventArgs) Handles 清理.Click
        Try
            ' Nothing happens unless RowSel is above 0, so the data row used everywhere below is
            ' RowSel - 1.
            If C1FlexGrid1.RowSel > 0 Then
                Cmd = New OleDbCommand("SELECT 固定资产减少 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@用户名称", FrmMdi.操作员.Text)
                ' The scalar read from the user's 固定资产减少 column is compared with False, so a user
                ' without this right is stopped before the clearance dialog opens.
                If Cmd.ExecuteScalar = False Then
                    MsgBox("用户""" & FrmMdi.操作员.Text & """没有固定资产减少的权限！", MsgBoxStyle.Information)
                    Exit Sub
                End If

                Dim Frm = New Frm固定资产_清理
                Frm.Text = "新增固定资产清理"
                Frm.资产编码.Value = Dv1(C1FlexGrid1.RowSel - 1)("资产编码")
                Frm.资产名称.Value = Dv1(C1FlexGrid1.RowSel - 1)("资产名称")
                If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Adds a copy of the selected asset as a '清理' entry, with 原值 and both 累计折旧
                    ' set to 0. Its period is the change date formatted as yyyy.MM.
                    Cmd = New OleDbCommand("INSERT INTO 固定资产 SELECT " & Format(CDate(Frm.变动日期.Value), "yyyy.MM") & _
                        " AS 会计期间,'清理' AS 备注,资产编码,资产名称,#" & CDate(Frm.变动日期.Value).ToShortDateString & _
                        "# AS 变动日期,资产类别," & _
                        "? AS 变动方式,经济用途,计量单位,数量,存放地点,0 AS 原值,0 AS 期初累计折旧,0 AS 累计折旧,预计净残值," & _
                        "预计使用期数,期初已使用期间数,已使用期间数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,工作量单位," & _
                        "减值准备,折旧费用科目,使用部门,使用状态,? AS 制单人,审核人 " & _
                        "FROM 固定资产 WHERE ID=" & Dv1(C1FlexGrid1.RowSel - 1)("ID").ToString, FrmLogin.SystemCon)
                    ' OleDb binds ? markers by position, not by name, so these two AddWithValue
                    ' calls must stay in the same order as the 变动方式 and 制单人 markers in the SQL.
                    Cmd.Parameters.AddWithValue("@变动方式", Frm.变动方式.Text)
                    Cmd.Parameters.AddWithValue("@制单人", FrmMdi.操作员.Text)
                    Cmd.ExecuteNonQuery()
                    ' AddFlex only runs after the insert succeeds; any failure goes to the message
                    ' box instead.
                    AddFlex()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 凭证_Click(sender As System.Object, e As C1.Win.C1Command.ClickEventArgs) Handles 凭证.Click
        Try
            If C1FlexGrid1.RowSel > 0 Then
                Dim Frm As New Frm财务处理_记账凭证
                Frm.Sys = "固定资产系统"
                ' The selected row's 备注 and ID identify the entry for the voucher form, and CInt
                ' throws if ID is not numeric.
                Frm.Rpt = Dv1(C1FlexGrid1.RowSel - 1)("备注").ToString
                Frm.ItemID = CInt(Dv1(C1FlexGrid1.RowSel - 1)("ID").ToString)
                Frm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 预览_Click(sender As System.Object, e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
            Frm打印预览 = New Frm打印预览
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit

            ' The paging counters are reset before a new PrintDocument is built for this run.
            PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
            Pd = New PrintDocument
            Cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 where 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            ' Each matching 页面设置 row overwrites the settings, so the last row wins; with no rows,
            ' the printer defaults stay.
            While Myreader.Read
                Pd.DefaultPageSettings.Landscape = Myreader("横向")
                Dim pdc As New PrintDocument
                pdc.PrinterSettings.PrinterName = Myreader("打印机")
                '检查打印机的有效性（考虑到只设置了部分打印机的情况），如果有效，则设置为默认打印机，如果无效，则按照未安装时方式设置
                If pdc.PrinterSettings.IsValid = True Then Pd.DefaultPageSettings.PrinterSettings.PrinterName = Myreader("打印机")
                ' Stored sizes are millimetres and PaperSize takes hundredths of an inch, so a
                ' width of 210 gives 210 × 3.937 = 826.77, stored as 827.
                Pd.DefaultPageSettings.PaperSize = New Printing.PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
                Pd.DefaultPageSettings.Margins = New Printing.Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
            End While
            Myreader.Close()
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage

            ' One handler serves both buttons, and the command name chooses the branch.
            Select Case e.CallerLink.Command.Name
                Case "预览"
                    Frm打印预览.PrintPreviewControl1.Document = Pd
                    If Frm打印预览.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Showing the preview has already run the page handler, so the counters
                        ' are reset again before real printing starts from the first page.
                        PageNo = 1 : ColBegin = 0 : RowBegin = 0
                        Dim PrintDialog1 As New PrintDialog
                        PrintDialog1.Document = Pd
                        PrintDialog1.AllowSomePages = True
                        PrintDialog1.PrinterSettings.MinimumPage = 1
                        ' The page count shown on the preview form sets the highest page the user
                        ' can choose.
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
            ' An exception thrown while reading page settings would leave the shared reader open,
            ' so it is closed here.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
