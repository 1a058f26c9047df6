Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' 报表窗口（默认实例，标题为报表名称；FrmMain 改了标题就载入那张报表）。表格在 AxF1Book1 里编辑，
''' 公式由公式向导（Frm报表_公式）填写，格式由单元格格式（Frm报表_单元格格式）设置；计算后保存到
''' 报表.报表内容（表格控件自己的文本形式），并记下 最后更新时间；可预览、打印。
''' 公式中的 ACCT("年度,起始期间,截止期间,类型,起始科目:终止科目") 用 自动转账 的 ACCT 取数，只取已过账的凭证
''' （AC、AY 为 C、Y 的绝对值）；GETSHEET("报表名称!单元") 取另一张报表按其保存的内容计算出的单元值。
''' </summary>
Public Class Frm报表_主窗体
    Dim Cmd As OleDbCommand
    Dim 转账 As Frm财务处理_自动转账                                  '用它的 ACCT
    Dim 表间 As New Dictionary(Of String, AxTTF160.AxF1Book)          '本次计算用到的报表，含本表
    '打印
    Dim Frm打印预览 As Frm打印预览
    ''' <summary>
    ''' A new document is created for each print or preview; PageNo and PrintRow track its page
    ''' state.
    ''' </summary>
    Dim Pd As PrintDocument
    ''' <summary>
    ''' PrintRow is the grid row the next page starts from; the grid's PrintPage returns 0 once
    ''' everything is printed.
    ''' </summary>
    Dim PageNo, PrintRow As Integer

    Private Sub Frm报表_主窗体_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        载入报表()
    End Sub

    '默认实例被 FrmMain 改了标题（打开另一张报表）时重新载入
    Private Sub Frm报表_主窗体_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Before the handle exists, the Load event does the first load, so this reacts only to
        ' later renames.
        If Me.IsHandleCreated Then 载入报表()
    End Sub

    Private Sub 载入报表()
        Try
            Cmd = New OleDbCommand("SELECT 报表内容 FROM 报表 WHERE 报表名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@报表名称", Me.Text)
            ' A missing report row or null content gives an empty string to load.
            AxF1Book1.LoadFromText(Convert.ToString(Cmd.ExecuteScalar))
            重新计算()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '其他报表在计算时按其保存的内容重新载入
    Private Sub 重新计算()
        ' Books loaded for GETSHEET in the previous calculation are disposed. This form's own grid
        ' is kept and registered under its title, so GETSHEET on this report reads the live grid,
        ' not the saved content.
        For Each Book As AxTTF160.AxF1Book In 表间.Values
            If Book IsNot AxF1Book1 Then Book.Dispose()
        Next
        表间.Clear()
        表间.Add(Me.Text, AxF1Book1)
        ' Recalc raises CustomFunction for each ACCT and GETSHEET call, filling 表间 as needed.
        AxF1Book1.Recalc()
        ' Refreshes the status line so it shows the recalculated entry.
        AxF1Book1_SelChange(AxF1Book1, EventArgs.Empty)
    End Sub

    Private Sub AxF1Book1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxF1Book1.SelChange
        单元格.Text = ChrW(64 + AxF1Book1.Col) & AxF1Book1.Row & "    " & AxF1Book1.CellEntry(AxF1Book1.Row, AxF1Book1.Col)
    End Sub

    '表格不认识的函数：ACCT、GETSHEET（其他报表的表格也由这里取数）
    Private Sub AxF1Book1_CustomFunction(ByVal sender As Object, ByVal e As AxTTF160.F1CustomFunctionEventArgs) Handles AxF1Book1.CustomFunction
        Try
            ' Other function names are left unhandled.
            Select Case e.Name
                Case "ACCT"
                    e.Result = ACCT(CStr(e.Args(0)))
                    e.Handled = True
                Case "GETSHEET"
                    e.Result = GETSHEET(CStr(e.Args(0)))
                    e.Handled = True
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'ACCT：同自动转账，只取已过账的凭证；AC（期初绝对余额）、AY（期末绝对余额）为 C、Y 的绝对值
    Private Function ACCT(ByVal S As String) As Double
        ' The transfer form is created on first use and disposed when this form closes.
        If 转账 Is Nothing Then 转账 = New Frm财务处理_自动转账
        ' Arguments are comma-separated and the fourth is the type. "2024,1,12,AC,1001:1002" is
        ' sent as "2024,1,12,C,1001:1002", and a result of -500 returns 500.
        Dim 参数() As String = S.Split(",")
        Select Case 参数(3)
            Case "AC", "AY"
                参数(3) = 参数(3).Substring(1)
                Return Math.Abs(转账.ACCT(String.Join(",", 参数), "AND 过账标志=TRUE "))
        End Select
        Return 转账.ACCT(S, "AND 过账标志=TRUE ")
    End Function

    'GETSHEET："报表名称!单元"，没有这张报表时为 #REF!
    Private Function GETSHEET(ByVal S As String) As Object
        ' Splitting at the last "!" keeps a report name that itself contains "!": "利润表!B5" gives
        ' the name 利润表 and the cell B5.
        Dim 名称 As String = S.Substring(0, S.LastIndexOf("!"))
        If Not 表间.ContainsKey(名称) Then
            Cmd = New OleDbCommand("SELECT 报表内容 FROM 报表 WHERE 报表名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@报表名称", 名称)
            Dim 内容 As Object = Cmd.ExecuteScalar
            ' ExecuteScalar gives Nothing when no report has that name.
            If 内容 Is Nothing Then Return "#REF!"
            Dim Book As New AxTTF160.AxF1Book
            ' The other book's ACCT and GETSHEET calls run through this same handler and share 表间.
            AddHandler Book.CustomFunction, AddressOf AxF1Book1_CustomFunction
            表间.Add(名称, Book)
            Book.LoadFromText(Convert.ToString(内容))
            Book.Recalc()
        End If
        ' The cell after "!" is read from the cached book, so later references to the same report
        ' reuse one calculation.
        Return 表间(名称).CellValue(S.Substring(S.LastIndexOf("!") + 1))
    End Function

    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            ' One timestamp is both stored and shown, so the two agree.
            Dim 时间 As Date = Now
            ' Only an existing 报表 row is updated. The ? marks bind by position: content, time,
            ' name.
            Cmd = New OleDbCommand("UPDATE 报表 SET 报表内容=?,最后更新时间=? WHERE 报表名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@报表内容", AxF1Book1.SaveToText)
            Cmd.Parameters.AddWithValue("@最后更新时间", 时间)
            Cmd.Parameters.AddWithValue("@报表名称", Me.Text)
            Cmd.ExecuteNonQuery()
            FrmMdi.Msg.Text = "最后更新时间：  " & 时间.ToString
            MsgBox("报表""" & Me.Text & """已保存！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 计算_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 计算.Click
        Try
            重新计算()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '当前单元的公式交给公式向导，确定后写回（向导里清空则清除公式）
    Private Sub 公式_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 公式.Click
        Try
            Dim F As New Frm报表_公式
            Dim 内容 As String = AxF1Book1.CellEntry(AxF1Book1.Row, AxF1Book1.Col)
            ' The wizard edits the formula without its leading "="; the "=" is added back on OK.
            If 内容.StartsWith("=") Then F.RichTextBox1.Text = 内容.Substring(1)
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                If F.RichTextBox1.Text.Trim <> "" Then
                    AxF1Book1.CellEntry(AxF1Book1.Row, AxF1Book1.Col) = "=" & F.RichTextBox1.Text.Trim
                ElseIf 内容.StartsWith("=") Then
                    AxF1Book1.CellEntry(AxF1Book1.Row, AxF1Book1.Col) = ""
                End If
                AxF1Book1_SelChange(AxF1Book1, EventArgs.Empty)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '单元格格式对话框只读边框、数字格式、合并和换行；对齐和字体先由这里填上所选单元的，确定后全部用到所选区域
    Private Sub 单元格格式_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 单元格格式.Click
        Try
            Dim F As New Frm报表_单元格格式
            ' Reads the format of the current selection; on OK all parts, including unchanged
            ' ones, are written back to the whole selection.
            Dim 格式 As TTF160.F1CellFormat = AxF1Book1.GetCellFormat
            F.CmbH.SelectedIndex = 格式.AlignHorizontal
            F.CmbV.SelectedIndex = 格式.AlignVertical
            F.LblFont.Font = 格式.Font
            F.LblFont.ForeColor = 格式.ForeColor
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                '线条样式即列表的行号；未选样式（第 0 行“无”）时用细实线
                Dim 线型 As Integer = F.ListLine.Row
                If 线型 <= 0 Then 线型 = 1
                格式.BorderStyle(TTF160.F1BorderConstants.F1BorderTop) = IIf(F.X1, 线型, 0)
                格式.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleH) = IIf(F.X2, 线型, 0)
                格式.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom) = IIf(F.X3, 线型, 0)
                格式.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft) = IIf(F.Y1, 线型, 0)
                格式.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleV) = IIf(F.Y2, 线型, 0)
                格式.BorderStyle(TTF160.F1BorderConstants.F1BorderRight) = IIf(F.Y3, 线型, 0)
                ' The dialog's name for general format is translated to the grid's "General"; an
                ' empty type leaves the number format as read.
                If F.类型文本.Text <> "" Then 格式.NumberFormat(0) = F.类型文本.Text.Replace("G/通用格式", "General")
                格式.MergeCells = F.合并单元格.Checked
                格式.WordWrap = F.自动换行.Checked
                格式.AlignHorizontal = F.CmbH.SelectedIndex
                格式.AlignVertical = F.CmbV.SelectedIndex
                格式.Font = F.LblFont.Font
                格式.ForeColor = F.LblFont.ForeColor
                AxF1Book1.SetCellFormat(格式)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub Frm报表_主窗体_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If 转账 IsNot Nothing Then 转账.Dispose()
    End Sub

    '#################预览、打印：表格用到的部分，每页放得下的行（宽于纸张时按纸宽缩小）
    Private Sub 打印_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
            ' The preview form is created even for direct printing, because the last PrintPage
            ' writes PageCount into it.
            Frm打印预览 = New Frm打印预览
            Pd = New PrintDocument
            Pd.DocumentName = Me.Text
            AddHandler Pd.BeginPrint, AddressOf Pd_BeginPrint
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            Dim Dig As New PrintDialog
            Dig.Document = Pd
            Select Case e.CallerLink.Command.Name
                Case "预览"
                    Frm打印预览.PrintPreviewControl1.Document = Pd
                    If Frm打印预览.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' After the preview returns OK, the same document goes to the print
                        ' dialog; Cancel prints nothing.
                        If Dig.ShowDialog = Windows.Forms.DialogResult.OK Then Pd.Print()
                    End If
                Case "打印"
                    If Dig.ShowDialog = Windows.Forms.DialogResult.OK Then Pd.Print()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Pd_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        ' Reset at the start of each run, because the preview and the real print each run the
        ' document from the beginning.
        PageNo = 1
        PrintRow = 1
    End Sub

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Try
            Dim CenterAlign As New StringFormat With {.Alignment = StringAlignment.Center}
            ' 20 units at the bottom of the margin area are left free for the page number, which
            ' is drawn in a 14-unit band at the margin bottom.
            PrintRow = AxF1Book1.PrintPage(e.Graphics, New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height - 20), PrintRow)
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.MarginBounds.Left, e.MarginBounds.Bottom - 14, e.MarginBounds.Width, 14), CenterAlign)
            ' 0 means the grid has no rows left, so the current page number is the page count
            ' shown by the preview.
            If PrintRow = 0 Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False
            Else
                PageNo += 1
                e.HasMorePages = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
