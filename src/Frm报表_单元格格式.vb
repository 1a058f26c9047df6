' Lets the user edit the selected cells' borders, line style, number format, merge, wrap and font
' for the sheet control on Frm报表_主窗体. At load, the form reads the current selection's format from
' AxF1Book1 into the six border flags, the line-style grid and the format lists. Border buttons
' toggle the flags, and the line-style grid sets Pen1 through LineRowSel. DrawLine repaints the
' preview panel from the flags and the pen. The category list filters which Style formats the type
' list shows, and picking a type copies it into the text box.
Imports System.Drawing.Drawing2D

Public Class Frm报表_单元格格式

#Region "窗体参数"
    ''' <summary>
    ''' Filled from the selection's border styles at load, flipped by the border buttons and read by
    ''' DrawLine; a True flag means that line is drawn in the preview.
    ''' </summary>
    Friend X1, X2, X3, Y1, Y2, Y3 As Boolean    '上横中下左纵右
    ''' <summary>
    ''' Its width and dash style follow the row chosen in ListLine, as set by LineRowSel before each
    ''' preview draw.
    ''' </summary>
    Friend Pen1 As New System.Drawing.Pen(Color.Black, 1) '绘制边框的变量
    Friend CellFormat As String
    ''' <summary>
    ''' Column 0 holds the format string and column 1 its category; only rows 0 to 13 are filled at
    ''' load, matching the 0 To 13 loops that fill the type list.
    ''' </summary>
    Dim Style(14, 1) As String
#End Region

#Region "窗体事件"
    Private Sub Frm报表_单元格格式_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Row 6 is collapsed to zero height, and LineRowSel has no case for it, so the pen
            ' keeps its previous settings if that row is reached.
            ListLine.Rows(6).Height = 0

            Dim I As Integer = 0
            For Each Item As String In "G/通用格式|0|0.00|#,##0|#,##0.00|￥#,##0|￥#,##0.00|0%|0.00%|yyyy年m月|yyyy年m月d日|m月d日|yyyy-m-d|m-d-yy".Split("|"c)
                Style(I, 0) = Item
                I = I + 1
            Next
            I = 0
            For Each Item As String In "常规|数值|数值|数值|数值|货币|货币|百分比|百分比|日期|日期|日期|日期|日期".Split("|"c)
                Style(I, 1) = Item
                I = I + 1
            Next

            ' Each grid row shows the image at the same index in ImageList1, so the list needs at
            ' least as many images as the grid has rows.
            For J As Integer = 0 To ListLine.Rows.Count - 1
                ListLine.SetCellImage(J, 0, ImageList1.Images.Item(J))
            Next
            ' Any nonzero border style counts as True, so the flags record only whether a side has
            ' a line, not which style it uses.
            X1 = CBool(Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderTop))
            X2 = CBool(Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleH))
            X3 = CBool(Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom))
            Y1 = CBool(Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft))
            Y2 = CBool(Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleV))
            Y3 = CBool(Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderRight))

            ' The first side with a nonzero style picks the grid row, checked in the order top,
            ' horizontal middle, bottom, left, vertical middle, right. The style number is used
            ' directly as the row index; for example, a top style of 3 selects row 3 and a dashed
            ' 1-pixel pen. If every side is zero, the row stays unchanged.
            Select Case True
                Case Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderTop) <> 0
                    ListLine.Row = Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderTop)
                Case Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleH) <> 0
                    ListLine.Row = Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleH)
                Case Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom) <> 0
                    ListLine.Row = Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom)
                Case Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft) <> 0
                    ListLine.Row = Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft)
                Case Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleV) <> 0
                    ListLine.Row = Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleV)
                Case Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderRight) <> 0
                    ListLine.Row = Frm报表_主窗体.AxF1Book1.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderRight)
            End Select

            '自动设置边框
            Select Case True
                ' The four cases cover every combination of equal or unequal start and end row and
                ' column, so exactly one preview background is chosen. Disabling a middle-line
                ' button also stops 内部框 from setting that line, because it copies the buttons'
                ' Enabled state.
                Case Frm报表_主窗体.AxF1Book1.SelStartRow = Frm报表_主窗体.AxF1Book1.SelEndRow And Frm报表_主窗体.AxF1Book1.SelStartCol = Frm报表_主窗体.AxF1Book1.SelEndCol
                    '选定单元格需要显示所有边框
                    DisPanel.BackgroundImage = My.Resources.边框1
                    内部框.Enabled = False
                    横中线.Enabled = False
                    纵中线.Enabled = False

                Case Frm报表_主窗体.AxF1Book1.SelStartRow = Frm报表_主窗体.AxF1Book1.SelEndRow And Frm报表_主窗体.AxF1Book1.SelStartCol <> Frm报表_主窗体.AxF1Book1.SelEndCol
                    '当选定一行时，不显示横中线
                    DisPanel.BackgroundImage = My.Resources.边框2
                    横中线.Enabled = False

                Case Frm报表_主窗体.AxF1Book1.SelStartRow <> Frm报表_主窗体.AxF1Book1.SelEndRow And Frm报表_主窗体.AxF1Book1.SelStartCol = Frm报表_主窗体.AxF1Book1.SelEndCol
                    '当选定一列时，不显示纵中线
                    DisPanel.BackgroundImage = My.Resources.边框3
                    纵中线.Enabled = False

                Case Frm报表_主窗体.AxF1Book1.SelStartRow <> Frm报表_主窗体.AxF1Book1.SelEndRow And Frm报表_主窗体.AxF1Book1.SelStartCol <> Frm报表_主窗体.AxF1Book1.SelEndCol
                    '一般区域的显示全部
                    DisPanel.BackgroundImage = My.Resources.边框4

            End Select
            ' The pen must be set from the chosen row before DrawLine uses it.
            LineRowSel()
            DrawLine()

            数字分类.SelectedIndex = 0
            类型.SelectedIndex = 类型.FindStringExact(Frm报表_主窗体.AxF1Book1.GetCellFormat.NumberFormat(0).Replace("General", "G/通用格式").Replace("yyyy/m/d", "yyyy年m月d日").Replace("yyyy/m", "yyyy年m月").Replace("m/d", "m月d日"))


            合并单元格.Checked = Frm报表_主窗体.AxF1Book1.GetCellFormat.MergeCells
            自动换行.Checked = Frm报表_主窗体.AxF1Book1.GetCellFormat.WordWrap
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws on the panel surface after Refresh repaints its background image, so the lines are not
    ''' kept and vanish on the next repaint. The box spans 11 to 171 across and 11 to 81 down, with
    ''' the middle lines at the midpoints 91 and 46.
    ''' </summary>
    Private Sub DrawLine()
        Try
            DisPanel.Refresh()
            ' Row 0 gives a zero-width pen, and nothing is drawn for it or for no selection, which
            ' leaves only the background.
            If ListLine.Row <= 0 Then Exit Sub

            Using G As System.Drawing.Graphics = DisPanel.CreateGraphics
                If X1 = True Then G.DrawLine(Pen1, 11, 11, 171, 11)
                If X2 = True Then G.DrawLine(Pen1, 11, 46, 171, 46)
                If X3 = True Then G.DrawLine(Pen1, 11, 81, 171, 81)
                If Y1 = True Then G.DrawLine(Pen1, 11, 11, 11, 81)
                If Y2 = True Then G.DrawLine(Pen1, 91, 11, 91, 81)
                If Y3 = True Then G.DrawLine(Pen1, 171, 11, 171, 81)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 框线_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上框线.Click, 下框线.Click, 横中线.Click, 左框线.Click, 外边框.Click, 右框线.Click, 纵中线.Click, 内部框.Click, 无边框.Click
        Try
            ' One handler serves nine buttons and picks the action by the sender's control name,
            ' so renaming a button breaks its case.
            Select Case sender.name
                Case "内部框"
                    ' Negating a Boolean in VB gives 0 or 1, so -1 * -True is -1, which converts
                    ' to True, while a disabled button gives False. Each middle line therefore
                    ' follows its button's Enabled state.
                    X2 = -1 * -横中线.Enabled
                    Y2 = -1 * -纵中线.Enabled
                Case "外边框"
                    X1 = True
                    X3 = True
                    Y1 = True
                    Y3 = True
                Case "无边框"
                    X1 = False
                    X2 = False
                    X3 = False
                    Y1 = False
                    Y2 = False
                    Y3 = False
                ' The single-side buttons toggle one flag each, so a second click restores the
                ' previous state.
                Case "上框线"
                    X1 = Not X1
                Case "横中线"
                    X2 = Not X2
                Case "下框线"
                    X3 = Not X3
                Case "左框线"
                    Y1 = Not Y1
                Case "纵中线"
                    Y2 = Not Y2
                Case "右框线"
                    Y3 = Not Y3
            End Select
            DrawLine()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            ' The preview is redrawn here because drawn lines are lost whenever the panel
            ' repaints, as on a tab change.
            DrawLine()
            ListLine.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Setting DialogResult closes the form when it is shown modally, and the Friend fields
        ' stay readable by the caller afterwards.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFont.Click
        Try
            ' The dialog starts from the preview label's current font, and Cancel leaves the label
            ' unchanged.
            Dim FontDlg As New FontDialog
            FontDlg.ShowColor = True
            FontDlg.Font = LblFont.Font
            Dim ResultDlg As DialogResult = FontDlg.ShowDialog
            If ResultDlg = DialogResult.OK Then
                LblFont.Font = FontDlg.Font
                LblFont.ForeColor = FontDlg.Color
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim ColorDlg As New ColorDialog
            ColorDlg.Color = LblFont.BackColor
            If ColorDlg.ShowDialog = DialogResult.OK Then LblFont.BackColor = ColorDlg.Color
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the grid row to pen width and dash style for rows 0 to 12, except row 6. Row 0 only
    ''' zeroes the width and keeps the previous dash style.
    ''' </summary>
    Private Sub LineRowSel()
        Try
            Select Case ListLine.Row
                Case 0
                    Pen1.Width = 0
                Case 1
                    Pen1.Width = 1
                    Pen1.DashStyle = DashStyle.Solid
                Case 2
                    Pen1.Width = 2
                    Pen1.DashStyle = DashStyle.Solid
                Case 3
                    Pen1.Width = 1
                    Pen1.DashStyle = DashStyle.Dash
                Case 4
                    Pen1.Width = 2
                    Pen1.DashStyle = DashStyle.Dot
                Case 5
                    Pen1.Width = 3
                    Pen1.DashStyle = DashStyle.Solid
                Case 7
                    Pen1.Width = 1
                    Pen1.DashStyle = DashStyle.Dot
                Case 8
                    Pen1.Width = 2
                    Pen1.DashStyle = DashStyle.Dash
                Case 9
                    Pen1.Width = 1
                    Pen1.DashStyle = DashStyle.DashDot
                Case 10
                    Pen1.Width = 2
                    Pen1.DashStyle = DashStyle.DashDot
                Case 11
                    Pen1.Width = 1
                    Pen1.DashStyle = DashStyle.DashDotDot
                Case 12
                    Pen1.Width = 2
                    Pen1.DashStyle = DashStyle.DashDotDot
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ListLine_AfterSelChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles ListLine.AfterSelChange
        ' Only the pen changes here; the preview shows it on the next DrawLine call.
        LineRowSel()
    End Sub

    Private Sub 数字分类_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数字分类.SelectedIndexChanged
        Try
            类型.Items.Clear()
            ' "全部" lists all 14 formats. Any other text keeps only the formats whose category
            ' equals it; for example, "货币" gives the two ￥ formats.
            If 数字分类.GetItemText(数字分类.SelectedItem) = "全部" Then
                For i As Integer = 0 To 13
                    类型.Items.Add(Style(i, 0))
                Next
            Else
                For i As Integer = 0 To 13
                    If Style(i, 1) = 数字分类.GetItemText(数字分类.SelectedItem) Then
                        类型.Items.Add(Style(i, 0))
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 类型_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 类型.SelectedIndexChanged
        Try
            类型文本.Text = 类型.GetItemText(类型.SelectedItem)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region

End Class
