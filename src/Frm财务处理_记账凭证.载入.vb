' Sets up and tears down a voucher entry form. On load it binds the grid's column editors, fills
' the voucher-type list from the 凭证字 table, and applies account-set flags. It then either calls
' AddBatchData or prepares a new voucher: it chooses a date inside the current period, computes
' the next voucher number and NoID, and optionally copies the lines of the row selected in
' Frm财务处理_账簿. The 日期 and 凭证字 change handlers are attached only after these defaults are set. On
' closing, unsaved changes prompt the user before the form goes away.
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents C1CommandLink37 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink38 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 工具 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink41 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 计算器 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink42 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 粘贴计算结果 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink40 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 结算类科目 As System.Windows.Forms.Panel
    Friend WithEvents 结算方式 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents 结算号 As System.Windows.Forms.TextBox
    Friend WithEvents 数量金额核算 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents 单价 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 数量 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 结算日期 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 页面设置 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink39 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 新增 As C1.Win.C1Command.C1Command

    Private Sub Frm记账凭证_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The save prompt appears only when HasChange is set and the 保存 command is still
            ' enabled. Yes runs the save command, No closes without saving, and Cancel keeps the
            ' form open.
            If HasChange And 保存.Enabled Then
                Select Case MsgBox("凭证已修改,是否保存？", vbYesNoCancel + MsgBoxStyle.Information)
                    Case vbYes
                        保存.PerformClick()
                    Case vbCancel
                        e.Cancel = True
                End Select
            End If
            If DlgResult Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm记账凭证_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            会计科目.DropDownFormClassName = Application.ProductName & ".DropDownForm"
            会计科目.DropDownForm.Width = 292
            ' Grid column 1 edits through the 会计科目 drop-down and column 0 through 摘要.
            C1FlexGrid1.Cols(1).Editor = 会计科目
            C1FlexGrid1.Cols(0).Editor = 摘要
            ' The rows are ordered by 排序, so the SelectedIndex = 0 default further down picks the
            ' type with the lowest 排序 value.
            Cmd = New OleDb.OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                凭证字.Items.Add(Myreader.Item("项目名称"))
            End While
            Myreader.Close()
            Cmd = New OleDb.OleDbCommand("SELECT 保存后立即新增,不允许手工修改凭证号 FROM 账套设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' Both flags are inverted. When 保存后立即新增 is true, 新增 is disabled, and when 不允许手工修改凭证号
            ' is true, both 凭证字 and 凭证号 are locked. If several rows are returned, the last row
            ' read wins.
            While Myreader.Read
                新增.Enabled = CBool(Not Myreader.Item("保存后立即新增"))
                凭证字.Enabled = CBool(Not Myreader.Item("不允许手工修改凭证号"))
                凭证号.Enabled = CBool(Not Myreader.Item("不允许手工修改凭证号"))
            End While
            Myreader.Close()
            If CellDoubleClick Then
                AddBatchData()
            Else
                凭证字.SelectedIndex = 0
                ' DateSerial with day 0 gives the last day of the period's month, for example day
                ' 31 for month 3. Today's date is clamped between the first and last day of the
                ' current period.
                If Today > DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0) Then
                    日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0)
                ElseIf Today < CDate(FrmMdi.当前期间.Text) Then
                    日期.Value = CDate(FrmMdi.当前期间.Text)
                Else
                    日期.Value = Today
                End If
                ' The period is inserted unquoted as year.month text, and only 凭证字 is passed as a
                ' parameter.
                Cmd = New OleDb.OleDbCommand("SELECT MAX(凭证号) FROM 记账凭证 where 会计期间=" & Format(日期.Value, "yyyy.MM") & " and 凭证字=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("凭证字", 凭证字.Text)
                ' When the period has no vouchers of this type, MAX returns DBNull and 凭证号 keeps
                ' its current value. Otherwise the number is the maximum plus one, so a maximum of
                ' 7 gives 8.
                If Not IsDBNull(Cmd.ExecuteScalar) Then 凭证号.Value = Cmd.ExecuteScalar + 1
                Cmd = New OleDb.OleDbCommand("SELECT MAX(顺序号) FROM 记账凭证", FrmLogin.SystemCon)
                ' NoID is the next 顺序号 across the whole table, not per period.
                If Not IsDBNull(Cmd.ExecuteScalar) Then NoID = Cmd.ExecuteScalar + 1
                Lblzd.Text = FrmMdi.操作员.Text
                Lblsh.Text = ""
                Lblgz.Text = ""
                ' The handlers are attached only after 日期 and 凭证字 hold their defaults, so setting
                ' those defaults does not trigger them.
                AddHandler 日期.ValueChanged, AddressOf 日期_ValueChanged
                AddHandler 凭证字.SelectedIndexChanged, AddressOf Me.凭证字_SelectedIndexChanged
                If CopyID Then
                    ' Cmd is reused with new text. The ledger grid's current row minus 1 selects
                    ' the matching MyTable row, and its 顺序号 loads every line of that voucher in ID
                    ' order.
                    Cmd.CommandText = "SELECT * FROM 记账凭证 WHERE 顺序号=" & Frm财务处理_账簿.MyTable.Rows(Frm财务处理_账簿.C1FlexGrid1.Row - 1).Item("顺序号").ToString & " ORDER BY ID"
                    Myreader = Cmd.ExecuteReader
                    Try
                        Dim line As Short = 0
                        While Myreader.Read
                            ' The grid stays at five rows for the first five lines and then grows
                            ' by one row for each further line.
                            If line >= 5 Then
                                C1FlexGrid1.Rows.Count += 1
                            Else
                                C1FlexGrid1.Rows.Count = 5
                            End If
                            ' Attachment count and voucher type are taken from the first line
                            ' only, and the number and type are shown in red.
                            If line = 0 Then
                                附单据.Value = CDec(Myreader.Item("附件数"))
                                凭证字.Text = Myreader.Item("凭证字")
                                凭证号.ForeColor = Color.Red
                                凭证字.ForeColor = Color.Red
                            End If
                            C1FlexGrid1.Rows(line).Item("摘要") = Myreader.Item("摘要")
                            C1FlexGrid1.Rows(line).Item("会计科目") = ChangeKm(CStr(Myreader.Item("科目代码")))
                            ' A negative amount is coloured red, while the cell itself shows the
                            ' absolute value.
                            If CDbl(Myreader.Item("借方金额")) < 0 Then
                                C1FlexGrid1.GetCellRange(line, 2).StyleNew.ForeColor = Color.Red
                            Else
                                C1FlexGrid1.GetCellRange(line, 2).StyleNew.ForeColor = Color.Black
                            End If
                            If CDbl(Myreader.Item("贷方金额")) < 0 Then
                                C1FlexGrid1.GetCellRange(line, 3).StyleNew.ForeColor = Color.Red
                            Else
                                C1FlexGrid1.GetCellRange(line, 3).StyleNew.ForeColor = Color.Black
                            End If
                            If Math.Abs(Myreader.Item("借方金额")) > 0 Then
                                ' The amount is written as an integer number of cents. 12.34
                                ' becomes "1234", and 0.5 becomes "0" & "50", giving "050". Zero
                                ' amounts leave the cell untouched.
                                If Math.Abs(Myreader.Item("借方金额")) < 1 Then Me.C1FlexGrid1.Rows(line).Item("借方金额") = "0" & Math.Abs(CInt(Myreader.Item("借方金额") * 100)).ToString Else Me.C1FlexGrid1.Rows(line).Item("借方金额") = Math.Abs(CInt(Myreader.Item("借方金额") * 100)).ToString
                            End If
                            If Math.Abs(Myreader.Item("贷方金额")) > 0 Then
                                If Math.Abs(Myreader.Item("贷方金额")) < 1 Then Me.C1FlexGrid1.Rows(line).Item("贷方金额") = "0" & Math.Abs(CInt(Myreader.Item("贷方金额") * 100)).ToString Else Me.C1FlexGrid1.Rows(line).Item("贷方金额") = Math.Abs(CInt(Myreader.Item("贷方金额") * 100)).ToString
                            End If
                            line += 1
                        End While
                    Finally
                        Myreader.Close()
                    End Try
                    ' Totals are recomputed once all copied lines are in the grid.
                    SumAccount()
                Else
                    ' For a fresh voucher, grid rows 1 to 4 are made read-only, so only row 0
                    ' accepts input.
                    Dim row As Short = 1
                    While row <= 4
                        C1FlexGrid1.Rows(row).AllowEditing = False
                        row += 1
                    End While
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
