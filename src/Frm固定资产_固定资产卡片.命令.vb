' Command handlers for a fixed-asset card form. They clear the card, keep net figures in step with
' the amounts entered, count periods used from two dates, and print or preview the card by
' redrawing its controls. They also keep page setup per form in the 页面设置 table and record an
' approver. 页面设置_Click stores margins and paper size in millimetres. 预览_Click reads the same row
' into Pd, and Pd_PrintPage then draws through the shared Pd and the LeftAlign, RightAlign and
' CenterAlign formats.
Imports System.Data.OleDb
Imports C1.Win.C1Command
Imports System.Drawing.Printing
Partial Public Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Resets the card to a blank entry with quantity 1 and zero amounts; setting 原值, 期初累计折旧 and
    ''' 减值准备 also fires the TextChanged handlers below, so the net figures recompute to zero.
    ''' </summary>
    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消.Click
        Try
            资产编码.Value = ""
            资产名称.Text = ""
            变动日期.Text = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0).ToLongDateString
            资产类别.Text = ""
            变动方式.Text = ""
            经济用途.Text = ""
            计量单位.Text = ""
            数量.Text = 1
            存放地点.Text = ""
            原值.Text = 0
            期初累计折旧.Text = 0
            预计净残值.Text = 0
            预计使用期数.Text = 0
            期初已使用期间数.Text = 0
            开始使用日期.Text = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0).ToLongDateString
            固定资产科目.Value = ""
            固定资产科目.Text = ""
            累计折旧科目.Value = ""
            累计折旧科目.Text = ""
            折旧方法.Text = ""
            工作量单位.Text = ""
            减值准备.Text = 0
            折旧费用科目.Value = ""
            折旧费用科目.Text = ""
            使用部门.Value = ""
            使用部门.Text = ""
            使用状态.Text = ""
            制单人.Text = ""
            审核人.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' 净值 is kept by 原值_TextChanged, so only the impairment is subtracted here: 净值 8000 and 减值准备
    ''' 500 give 净额 7500.
    ''' </summary>
    Private Sub 减值准备_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 减值准备.TextChanged
        Try
            净额.Value = 净值.Value - 减值准备.Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Serves both 原值 and 期初累计折旧; 净值 must be set before 净额 because 净额 reads the new 净值, e.g. 10000
    ''' − 2000 = 8000, then 8000 − 减值准备.
    ''' </summary>
    Private Sub 原值_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 原值.TextChanged, 期初累计折旧.TextChanged
        Try
            净值.Value = 原值.Value - 期初累计折旧.Value
            净额.Value = 净值.Value - 减值准备.Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fires when either date changes; the count is only written while the label reads exactly
    ''' "已使用期间数：", so other label texts leave 期初已使用期间数 as typed.
    ''' </summary>
    Private Sub 开始使用日期_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始使用日期.ValueChanged, 变动日期.ValueChanged
        Try
            If Lbl已使用期数.Text = "已使用期间数：" And (Not IsDBNull(开始使用日期.Value)) And (Not IsDBNull(变动日期.Value)) Then
                期初已使用期间数.Value = DateDiff(DateInterval.Month, CDate(开始使用日期.Value), CDate(变动日期.Value))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by 打印 and 预览; the calling command's name decides whether a preview is shown first. A
    ''' new Pd and preview form are built on every click.
    ''' </summary>
    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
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
            ' If several rows match, each overwrites the last, so the last row read wins; with no
            ' row Pd keeps its defaults.
            Do While Myreader.Read
                Pd.DefaultPageSettings.Landscape = Myreader.Item("横向")
                ' A throwaway document tests the stored printer name, so a printer that is no
                ' longer valid leaves Pd on the default printer.
                Dim P As New Printing.PrintDocument
                P.PrinterSettings.PrinterName = Myreader.Item("打印机")
                If P.PrinterSettings.IsValid Then Pd.DefaultPageSettings.PrinterSettings.PrinterName = Myreader.Item("打印机")
                ' Stored sizes are in millimetres; × 3.937 gives hundredths of an inch, e.g. 210
                ' mm → 826.77 → 827.
                Pd.DefaultPageSettings.PaperSize = New Printing.PaperSize(Myreader.Item("纸张"), Myreader.Item("页宽") * 3.937, Myreader.Item("页高") * 3.937)
                Pd.DefaultPageSettings.Margins = New Printing.Margins(Myreader.Item("左") * 3.937, Myreader.Item("右") * 3.937, Myreader.Item("上") * 3.937, Myreader.Item("下") * 3.937)
            Loop
            Myreader.Close()
            ' The handler is attached to the newly created Pd, so each document gets exactly one
            ' PrintPage handler.
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            Frm打印预览.PrintPreviewControl1.Document = Pd
            ' From 预览, printing needs OK in both the preview and the print dialog; 打印 goes
            ' straight to the print dialog.
            If e.CallerLink.Command.Name = "预览" Then
                If Frm打印预览.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim Pdg As New PrintDialog
                    Pdg.Document = Pd
                    If Pdg.ShowDialog() = Windows.Forms.DialogResult.OK Then Pd.Print()
                End If
            Else
                Dim Pdg As New PrintDialog
                Pdg.Document = Pd
                If Pdg.ShowDialog() = Windows.Forms.DialogResult.OK Then Pd.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Draws one page (HasMorePages is never set). For tab indices 0 to 49 it draws every control
    ''' with that TabIndex at its form position, offset by the margins and shifted up 60.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        ' Static, so the font is created on the first call and reused for every later page.
        Static Font9 As New Font("宋体", 9, FontStyle.Regular)
        e.Graphics.DrawString(FrmMdi.单位名称.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 20), CenterAlign)
        e.Graphics.DrawString("固 定 资 产 卡 片", New Font("黑体", 18, System.Drawing.FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 20, e.MarginBounds.Width, 30), CenterAlign)
        e.Graphics.DrawLine(LinePen, CSng(e.MarginBounds.Width / 2 - 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 46, CSng(e.MarginBounds.Width / 2 + 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 46)
        e.Graphics.DrawLine(LinePen, CSng(e.MarginBounds.Width / 2 - 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 48, CSng(e.MarginBounds.Width / 2 + 107 + e.PageSettings.Margins.Left), e.PageSettings.Margins.Top + 48)
        Dim I, J As Short, K As Double
        For I = 0 To 49
            For J = 0 To (Me.Controls.Count - 1) Step 1
                If Me.Controls(J).TabIndex = I Then
                    ' Integer and real halves differ only for odd I (5/2 = 2.5, 5\2 = 2). Odd tab
                    ' indices are drawn boxed; even ones are drawn as plain text.
                    If I / 2 <> I \ 2 Then
                        ' K holds the width of the preceding even-index control, so the box widens
                        ' leftward to enclose it: caption width 80 and value Left 100 give a box
                        ' from Left 20, 80 wider.
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + Me.Controls(J).Left - K, e.PageSettings.Margins.Top - 60 + Me.Controls(J).Top, Me.Controls(J).Width - 2 + K, Me.Controls(J).Height - 1))
                        e.Graphics.DrawString(Me.Controls(J).Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + Me.Controls(J).Left, e.PageSettings.Margins.Top - 60 + Me.Controls(J).Top, Me.Controls(J).Width, Me.Controls(J).Height - 1), LeftAlign)
                        K = 0
                    Else
                        ' Kept for the next odd-index control; it carries over until a boxed
                        ' control resets it to 0.
                        K = Me.Controls(J).Width
                        e.Graphics.DrawString(Me.Controls(J).Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + Me.Controls(J).Left, e.PageSettings.Margins.Top - 60 + Me.Controls(J).Top, Me.Controls(J).Width + 10, Me.Controls(J).Height - 1), LeftAlign)
                    End If
                End If
            Next
        Next
        ' Fixed outer frame of 694 × 274 at offset (21, 73), independent of the controls' actual
        ' layout.
        e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left + 21, e.PageSettings.Margins.Top + 73, 694, 274))
        ' Footer fields sit at 0, 0.4 and 0.8 of the margin width, each one fifth wide.
        e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 347, e.MarginBounds.Width / 5, 30), LeftAlign)
        e.Graphics.DrawString("复核：" & 审核人.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + (e.MarginBounds.Width * 0.4), e.PageSettings.Margins.Top + 347, e.MarginBounds.Width / 5, 30), LeftAlign)
        e.Graphics.DrawString("制单：" & 制单人.Text, Font9, Brushes.Black, New Rectangle(e.PageSettings.Margins.Left + (e.MarginBounds.Width * 0.8), e.PageSettings.Margins.Top + 347, e.MarginBounds.Width / 5, 30), LeftAlign)
    End Sub
    ''' <summary>
    ''' Uses local Pd and Cmd, which hide the form-level ones, so this dialog does not change the
    ''' document used by 预览_Click.
    ''' </summary>
    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        Try
            Dim PSD As New PageSetupDialog
            Dim Pd As New PrintDocument
            PSD.Document = Pd
            Dim Cmd As New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张 FROM 页面设置 where 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
            Dim Myreader As OleDbDataReader = Cmd.ExecuteReader
            Do While Myreader.Read
                Pd.DefaultPageSettings.Landscape = Myreader.Item("横向")
                Dim P As New Printing.PrintDocument
                P.PrinterSettings.PrinterName = Myreader.Item("打印机")
                If P.PrinterSettings.IsValid Then Pd.PrinterSettings.PrinterName = Myreader.Item("打印机")
                Dim I As Short
                ' Paper is matched by name among the printer's sizes; if none matches, the
                ' printer's default paper stays selected.
                For I = 0 To Pd.PrinterSettings.PaperSizes.Count - 1
                    If Pd.PrinterSettings.PaperSizes.Item(I).PaperName = Myreader.Item("纸张") Then
                        Pd.DefaultPageSettings.PaperSize = Pd.PrinterSettings.PaperSizes.Item(I)
                        Exit For
                    End If
                Next
                Pd.DefaultPageSettings.Margins = New Margins(Myreader.Item("左") * 3.937, Myreader.Item("右") * 3.937, Myreader.Item("上") * 3.937, Myreader.Item("下") * 3.937)
            Loop
            Myreader.Close()
            If PSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Checks whether a row exists for this form, then updates it or inserts a new one.
                Cmd = New OleDbCommand("SELECT 所属窗体 FROM 页面设置 WHERE 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
                If Not IsNothing(Cmd.ExecuteScalar) Then
                    ' Values go back to millimetres with CInt, e.g. 827 / 3.937 → 210. OleDb binds
                    ' ? by position, so the parameters must be added in order: printer first, then
                    ' paper.
                    Cmd = New OleDbCommand("UPDATE 页面设置 SET 横向=" & Pd.DefaultPageSettings.Landscape.ToString & ",打印机=?,上=" & CInt(Pd.DefaultPageSettings.Margins.Top / 3.937).ToString & ",下=" & CInt(Pd.DefaultPageSettings.Margins.Bottom / 3.937).ToString & ",左=" & CInt(Pd.DefaultPageSettings.Margins.Left / 3.937).ToString & ",右=" & CInt(Pd.DefaultPageSettings.Margins.Right / 3.937).ToString & ",页宽=" & CInt(Pd.DefaultPageSettings.PaperSize.Width / 3.937).ToString & ",页高=" & CInt(Pd.DefaultPageSettings.PaperSize.Height / 3.937).ToString & ",纸张=? WHERE 所属窗体='固定资产卡片'", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("打印机", PSD.PrinterSettings.PrinterName)
                    Cmd.Parameters.AddWithValue("纸张", Pd.DefaultPageSettings.PaperSize.PaperName)
                Else
                    ' Landscape is stored here as CInt of the Boolean, giving -1 or 0.
                    Cmd = New OleDbCommand("INSERT INTO 页面设置(所属窗体,横向,打印机,上,下,左,右,页宽,页高,纸张) VALUES ('固定资产卡片','" & CInt(Pd.DefaultPageSettings.Landscape).ToString & "',?,'" & CInt(Pd.DefaultPageSettings.Margins.Top / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.Margins.Bottom / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.Margins.Left / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.Margins.Right / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.PaperSize.Width / 3.937).ToString & "','" & CInt(Pd.DefaultPageSettings.PaperSize.Height / 3.937).ToString & "',?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("打印机", PSD.PrinterSettings.PrinterName)
                    Cmd.Parameters.AddWithValue("纸张", Pd.DefaultPageSettings.PaperSize.PaperName)
                End If
                Cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub
    Private Sub 计算器_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 计算器.Click
        Try
            ' Shell starts the calculator with focus; if it cannot start, the message box shows
            ' the error.
            Dim I As Integer = Shell("CALC.EXE", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 审核_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 审核.Click
        Try
            ' A True result from CheckLimit stops approval before anything is written.
            If FrmMain.CheckLimit("固定资产审核") Then Exit Sub
            ' Select Case True takes the first true case. A card that already has an approver
            ' matches neither case and is left unchanged.
            Select Case True
                Case (FrmMdi.操作员.Text <> 制单人.Text And 审核人.Text = "")
                    ' Writes the current operator as approver of the 固定资产 row ID, then shows it on
                    ' the card and sets DlgOK.
                    Cmd = New OleDbCommand("UPDATE 固定资产 SET 审核人=? WHERE ID=" & ID.ToString, FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("审核人", FrmMdi.操作员.Text)
                    Cmd.ExecuteNonQuery()
                    审核人.Text = FrmMdi.操作员.Text
                    DlgOK = True
                ' The preparer cannot approve their own card; nothing is written.
                Case (FrmMdi.操作员.Text = 制单人.Text And 审核人.Text = "")
                    MsgBox("制单人与审核人不能同一个人！", MsgBoxStyle.Exclamation)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
