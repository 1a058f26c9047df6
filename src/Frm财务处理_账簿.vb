Imports System.Data.OleDb
Imports System.Drawing.Printing

' The print commands of 账簿 that had no handler: 打印/预览 of the grid and 连续打印/连续预览 of every
' account of a detail ledger (Pd_PrintPage and its batch mode), 凭证打印/凭证打印预览 of the
' vouchers listed in 会计分录序时簿 (PzPd_PrintPage with the 套打设置 sizes), 页面设置 (the 页面设置 row
' of this report) and 凭证页面设置 (the row of 记账凭证, which the voucher window prints with too).
Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ' A document with the 页面设置 row of 所属窗体, in millimetres as 记账凭证's 预览 reads it.
    Private Function 打印文档(ByVal 所属窗体 As String) As PrintDocument
        Dim 文档 As PrintDocument = 窗口打印.打印文档(所属窗体)
        LeftAlign.Alignment = StringAlignment.Near
        LeftAlign.LineAlignment = StringAlignment.Center
        LeftAlign.FormatFlags = StringFormatFlags.LineLimit
        RightAlign.Alignment = StringAlignment.Far
        RightAlign.LineAlignment = StringAlignment.Center
        RightAlign.FormatFlags = StringFormatFlags.LineLimit
        CenterAlign.Alignment = StringAlignment.Center
        CenterAlign.LineAlignment = StringAlignment.Center
        CenterAlign.FormatFlags = StringFormatFlags.LineLimit
        SpaceLine.DashStyle = Drawing2D.DashStyle.Dash
        SpaceLine.DashPattern = New Single() {4.0F, 4.0F}
        Return 文档
    End Function

    ' Shows the preview first when asked; 打印 in the preview (or no preview) goes on to the print dialog.
    Private Sub 输出(ByVal 文档 As PrintDocument, ByVal 预览 As Boolean)
        Frm打印预览 = New Frm打印预览
        窗口打印.输出(文档, Frm打印预览, 预览)
    End Sub

    Private Sub 打印_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click, 连续打印.Click, 连续预览.Click
        Try
            BatchPrt = (e.CallerLink.Command.Name = "连续打印" Or e.CallerLink.Command.Name = "连续预览")
            Pd = 打印文档(Me.Text)
            AddHandler Pd.BeginPrint, AddressOf Pd_BeginPrint
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            输出(Pd, e.CallerLink.Command.Name = "预览" Or e.CallerLink.Command.Name = "连续预览")
            ' The batch leaves the last account in the grid; show the one that was chosen.
            If BatchPrt Then
                BatchPrt = False
                MxRowSel = 0
                KmSel()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' Every run of the document (the preview, then the print) starts from the first page, and a batch
    ' from the first account.
    Private Sub Pd_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        PageNo = 1
        ColBegin = 0
        RowBegin = 0
        NewPage = False
        If BatchPrt Then
            MxRowSel = 0
            AddMx()
        End If
    End Sub

    Private Sub 凭证打印_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 凭证打印.Click, 凭证打印预览.Click
        Try
            PzPd = 打印文档("记账凭证")
            Cmd = New OleDbCommand("SELECT * FROM 套打设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                zy = Myreader("摘要") * 3.937
                kjkm = Myreader("会计科目") * 3.937
                jf = Myreader("借方") * 3.937
                df = Myreader("贷方") * 3.937
                hg = Myreader("行高") * 3.937
                tms = Myreader("凭证条目")
                zs = Myreader("每页张数")
                Pline = CInt(Myreader("打印分隔线"))
                ItemHeight = 120 + hg * (2 + tms) + 2 * PzPd.DefaultPageSettings.Margins.Top
            End While
            Myreader.Close()
            AddHandler PzPd.BeginPrint, AddressOf PzPd_BeginPrint
            AddHandler PzPd.PrintPage, AddressOf PzPd_PrintPage
            输出(PzPd, e.CallerLink.Command.Name = "凭证打印预览")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PzPd_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        PageNo = 1
        RowBegin = 1
        RowSel = 1
        ItemNo = 1
    End Sub

    Private Sub 页面设置_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click, 凭证页面设置.Click
        窗口打印.页面设置(IIf(e.CallerLink.Command.Name = "凭证页面设置", "记账凭证", Me.Text))
    End Sub

    Private Sub 套打设置_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 套打设置.Click
        Try
            Dim FrmTD As New Frm财务处理_套打设置
            FrmTD.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
