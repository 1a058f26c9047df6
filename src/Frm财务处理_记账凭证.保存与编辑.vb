' Handles voucher navigation, saving and line editing for the voucher entry form. The four
' navigation commands first offer to save pending changes, then move the selected row in
' Frm财务处理_账簿's grid and call AddBatchData. Saving checks the editing permission and the voucher
' number, then deletes and re-inserts all lines under NoID inside one OleDb transaction. Amount
' cells in columns 2 and 3 hold whole cents, and a red fore colour marks a negative amount.
' Saving, pasting, copying and auto-balancing all depend on that convention, and each edit that
' changes amounts ends by calling SumAccount.
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' The four commands are told apart by e.CallerLink.Command.Name. Answering Yes runs the save
    ''' through PerformClick, which clears HasChange only after a commit, so a failed or empty save
    ''' leaves HasChange True and the move is skipped.
    ''' </summary>
    Private Sub 凭证_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 第一张凭证.Click, 上一张凭证.Click, 下一张凭证.Click, 最后一张凭证.Click
        Try
            ' When the save command is disabled, pending changes are dropped without a prompt by
            ' the Else branch.
            If HasChange And 保存.Enabled Then
                Dim Result As Microsoft.VisualBasic.MsgBoxResult = MsgBox("凭证已修改,是否保存？", vbInformation + vbYesNo)
                Select Case Result
                    Case vbYes
                        保存.PerformClick()
                    Case vbNo
                        HasChange = False
                End Select
            Else
                HasChange = False
            End If
            ' The move happens only when CellDoubleClick is True and no unsaved change remains.
            If Not HasChange And CellDoubleClick Then
                Dim I As Short
                Dim IntiRow As Short
                Dim EndRow As Short
                ' Only the "会计分录序时簿" ledger moves its selection; for "多栏式明细账" and "明细分类账" the row
                ' stays put and AddBatchData still runs.
                Select Case Frm财务处理_账簿.Text
                    Case "会计分录序时簿"
                        Select Case e.CallerLink.Command.Name
                            Case "第一张凭证"
                                Frm财务处理_账簿.C1FlexGrid1.Row = 1
                            Case "上一张凭证"
                                For I = Frm财务处理_账簿.C1FlexGrid1.Row - 1 To 1 Step -1
                                    ' Grid row n maps to MyTable row n-1, so the walk goes upward
                                    ' to the nearest dated row whose 顺序号 differs from the current
                                    ' row's. If none is found, the selection does not change.
                                    If Not IsDBNull(Frm财务处理_账簿.C1FlexGrid1.Rows(I)("日期")) And Frm财务处理_账簿.MyTable.Rows(Frm财务处理_账簿.C1FlexGrid1.Row - 1)("顺序号") <> Frm财务处理_账簿.MyTable.Rows(I - 1)("顺序号") Then
                                        Frm财务处理_账簿.C1FlexGrid1.Row = I
                                        Exit For
                                    End If
                                Next
                            Case "下一张凭证"
                                ' Unlike the backward walk, this one takes the first later row
                                ' with a date and does not compare 顺序号.
                                For IntiRow = Frm财务处理_账簿.C1FlexGrid1.Row + 1 To Frm财务处理_账簿.C1FlexGrid1.Rows.Count - 1
                                    If Not IsDBNull(Frm财务处理_账簿.C1FlexGrid1.Rows(IntiRow)("日期")) Then
                                        Frm财务处理_账簿.C1FlexGrid1.Row = IntiRow
                                        Exit For
                                    End If
                                Next
                            Case "最后一张凭证"
                                ' Scans from the bottom for the last dated row; with no dated row
                                ' the selection stays where it was.
                                For EndRow = Frm财务处理_账簿.C1FlexGrid1.Rows.Count - 1 To 1 Step -1
                                    If Not IsDBNull(Frm财务处理_账簿.C1FlexGrid1.Rows(EndRow)("日期")) Then
                                        Frm财务处理_账簿.C1FlexGrid1.Row = EndRow
                                        Exit For
                                    End If
                                Next
                        End Select
                    Case "多栏式明细账", "明细分类账"
                End Select
                AddBatchData()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Dim Tran As OleDb.OleDbTransaction = Nothing
        Try
            ' When the voucher's 制单 label differs from the current operator, the operator's
            ' 修改其他用户凭证 flag must be true. The name is embedded with single quotes doubled.
            If Lblzd.Text <> FrmMdi.操作员.Text Then
                Cmd = New OleDb.OleDbCommand("SELECT 修改其他用户凭证 FROM 系统登录表 WHERE 用户名称='" & Replace(FrmMdi.操作员.Text, "'", "''") & "'", FrmLogin.SystemCon)
                If Cmd.ExecuteScalar = False Then
                    MsgBox("用户""" & FrmMdi.操作员.Text & """没有修改其他用户凭证的权限！", vbInformation)
                    Exit Sub
                End If
            End If
            ' Grid rows 0 to 行数-1 are saved, so CheckRow's result is used as the count of leading
            ' rows. A result of 0 or less skips the save and sets DlgResult False.
            Dim 行数 As Short = CheckRow()
            If 行数 > 0 Then
                辅助项目_LostFocus(sender, e)
                If C1FlexGrid1.ColSel <> 1 Then
                    C1FlexGrid1.Focus()
                End If
                ' Rejects another voucher with the same period (yyyy.MM), 凭证字 and 凭证号. Rows
                ' sharing this NoID are excluded, so re-saving 记-12 with 顺序号 40 passes when only
                ' 顺序号 40 carries 记-12.
                Cmd = New OleDb.OleDbCommand("SELECT COUNT(ID) FROM 记账凭证 WHERE 会计期间=" & Format(日期.Value, "yyyy.MM") & " AND 凭证字='" & Replace(凭证字.Text, "'", "''") & "' AND 凭证号=" & 凭证号.Value.ToString & " AND 顺序号<>" & NoID.ToString, FrmLogin.SystemCon)
                If Cmd.ExecuteScalar > 0 Then
                    MsgBox("凭证""" & 凭证字.Text & " - " & 凭证号.Value.ToString & """已存在，保存不成功！", vbExclamation + vbOKOnly)
                    Exit Sub
                End If
                ' Saving replaces the voucher in one transaction: every line with this 顺序号 is
                ' deleted, then the current grid lines are inserted again under the same 顺序号.
                Tran = FrmLogin.SystemCon.BeginTransaction()
                Cmd = New OleDb.OleDbCommand("DELETE * FROM 记账凭证 WHERE 顺序号=" & NoID.ToString, FrmLogin.SystemCon, Tran)
                Cmd.ExecuteNonQuery()
                ' CheckMax runs inside the transaction after this voucher's lines are deleted. If
                ' it yields 11, No is 12, and the next new voucher number becomes 13.
                Dim No As Short = (CheckMax(Format(日期.Value, "yyyy.MM"), 凭证字.Text, Tran) + 1)
                Dim Money1, Money2 As Double
                Dim I As Short
                For I = 0 To 行数 - 1
                    ' Cells hold cents, and red means negative. For example, 12345 shown in red is
                    ' stored as -123.45, and 0 is stored when the cell is empty.
                    If C1FlexGrid1.Item(I, 2) = "" Then
                        Money1 = 0
                    Else
                        If C1FlexGrid1.GetCellStyleDisplay(I, 2).ForeColor = Color.Red Then
                            Money1 = Format(C1FlexGrid1.Item(I, 2) / 100, "N2") * -1
                        Else
                            Money1 = Format(C1FlexGrid1.Item(I, 2) / 100, "N2")
                        End If
                    End If
                    If C1FlexGrid1.Item(I, 3) = "" Then
                        Money2 = 0
                    Else
                        If C1FlexGrid1.GetCellStyleDisplay(I, 3).ForeColor = Color.Red Then
                            Money2 = Format(C1FlexGrid1.Item(I, 3) / 100, "N2") * -1
                        Else
                            Money2 = Format(C1FlexGrid1.Item(I, 3) / 100, "N2")
                        End If
                    End If
                    ' The account display is expected as code, space, name; only the text before
                    ' the first space is stored. Text with no space makes Substring throw, and the
                    ' catch rolls the voucher back and reports it. Empty settlement date becomes
                    ' Null, and empty quantity or price becomes '0'.
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 记账凭证(顺序号,会计期间, 附件数, 日期, 凭证字, 凭证号,制单人,摘要,科目代码,借方金额,贷方金额,结算方式,结算号,结算日期,数量,单价,系统模块,业务描述,序号ID) VALUES ('" & NoID.ToString & "','" & Format(日期.Value, "yyyy.MM") & "','" & 附单据.Value & "','" & 日期.Value & "','" & Replace(凭证字.Text, "'", "''") & "','" & 凭证号.Value.ToString & "','" & Replace(FrmMdi.操作员.Text, "'", "''") & "','" & Replace(CStr(C1FlexGrid1.Item(I, 0)), "'", "''") & "','" & Replace(C1FlexGrid1.GetDataDisplay(I, 1).Substring(0, C1FlexGrid1.GetDataDisplay(I, 1).IndexOf(" ")), "'", "''") & "','" & Money1 & "','" & Money2 & "','" & Replace(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("结算方式")), "'", "''") & "','" & Replace(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("结算号")), "'", "''") & "'," & QuotedOr(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("结算日期")), "Null") & "," & QuotedOr(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("数量")), "'0'") & "," & QuotedOr(C1FlexGrid1.GetDataDisplay(I, C1FlexGrid1.Cols.IndexOf("单价")), "'0'") & ",'" & Replace(Sys, "'", "''") & "','" & Replace(Rpt, "'", "''") & "','" & ItemID.ToString & "')", FrmLogin.SystemCon, Tran)
                    ' Each insert runs inside Tran, so a failure on any line also undoes the
                    ' earlier DELETE and the previous lines of the voucher return.
                    Cmd.ExecuteNonQuery()
                Next
                Tran.Commit()
                ' Outside CellDoubleClick mode, the 账套设置 flag can start a fresh voucher with the
                ' next number, cleared lines and a NoID one above the table-wide maximum 顺序号.
                ' Inside that mode, a confirmation is shown instead.
                If Not CellDoubleClick Then
                    Cmd = New OleDb.OleDbCommand("SELECT 保存后立即新增 FROM 账套设置", FrmLogin.SystemCon)
                    If Cmd.ExecuteScalar = True Then
                        凭证号.Value = No + 1
                        ClearData()
                        Cmd = New OleDb.OleDbCommand("SELECT MAX(顺序号) FROM 记账凭证", FrmLogin.SystemCon)
                        NoID = Cmd.ExecuteScalar + 1
                    End If
                Else
                    MsgBox("保存成功！", vbInformation)
                End If
                HasChange = False
                ' DlgResult becomes True only after a commit.
                DlgResult = True
            Else
                DlgResult = False
            End If
        Catch ex As Exception
            ' An OleDb transaction's Connection is Nothing once it is committed or rolled back.
            ' This check keeps a failure after Commit, such as in the 保存后立即新增 query, from trying
            ' to roll back again.
            If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then
                Tran.Rollback()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.LeaveCell, C1FlexGrid1.LostFocus
        Try
            ' Leaving a cell or losing focus hides MyCursor and stops Timer1 together.
            MyCursor.Visible = False
            Timer1.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_LeaveEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.LeaveEdit
        Try
            MyCursor.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 插入分录_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 插入分录.Click
        Try
            C1FlexGrid1.Focus()
            ' Inserts a blank row at the selected index, which pushes the selected entry down one
            ' row.
            C1FlexGrid1.Rows.Insert(C1FlexGrid1.RowSel)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除分录_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除分录.Click
        Try
            C1FlexGrid1.Focus()
            C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
            ' The grid never drops below five rows, so deleting from a five-row grid leaves a
            ' blank row at the end.
            If C1FlexGrid1.Rows.Count < 5 Then
                C1FlexGrid1.Rows.Count = 5
            End If
            SumAccount()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 复制分录_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 复制分录.Click
        Try
            ' Only the row index is kept. Paste reads that row when it runs, so inserting or
            ' deleting rows in between changes which entry is pasted.
            CopyRow = C1FlexGrid1.RowSel
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 粘贴分录_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 粘贴分录.Click
        Try
            C1FlexGrid1.Focus()
            ' Copies columns 0 to 3, the summary, account, debit and credit, along with each
            ' cell's fore colour, so a red (negative) amount stays negative.
            For i As Short = 0 To 3
                C1FlexGrid1.Item(C1FlexGrid1.RowSel, i) = C1FlexGrid1.GetDataDisplay(CopyRow, i)
                Dim CR As C1.Win.C1FlexGrid.CellRange = C1FlexGrid1.GetCellRange(C1FlexGrid1.RowSel, i)
                CR.StyleNew.ForeColor = C1FlexGrid1.GetCellStyleDisplay(CopyRow, i).ForeColor
            Next
            SumAccount()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 计算器_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 计算器.Click
        Try
            Dim ret As Integer
            ' Starts the system calculator as a separate process. Its result reaches the grid only
            ' through the clipboard and 粘贴计算结果.
            ret = Shell("CALC.EXE", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 粘贴计算结果_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 粘贴计算结果.Click
        Try
            ' Anything else, such as another column or non-numeric clipboard text, is silently
            ' ignored.
            If (C1FlexGrid1.ColSel = 2 Or C1FlexGrid1.ColSel = 3) And IsNumeric(My.Computer.Clipboard.GetText) Then
                ' Clipboard text is rounded to two decimals and turned into cents, so 12.5 is
                ' stored as 1250. Only amount columns (index 2 and 3) accept it.
                C1FlexGrid1.Rows.Item(C1FlexGrid1.RowSel).Item(C1FlexGrid1.ColSel) = Format(CDbl(My.Computer.Clipboard.GetText), "#####0.00") * 100
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sums the signed cents of debits (Money1) and credits (Money2) over every row except the
    ''' selected one, then writes the difference into the selected amount cell. For example, with
    ''' debits of 30000 and credits of 10000, a debit cell receives 20000 in red, leaving net debits
    ''' equal to credits.
    ''' </summary>
    Private Sub 自动找平_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 自动找平.Click
        Try
            Dim Money1, Money2 As Long
            Money1 = 0
            Money2 = 0
            Dim i As Short
            For i = 0 To C1FlexGrid1.Rows.Count - 1
                ' The selected row is left out so its current value does not count toward the
                ' balance it is about to receive.
                If C1FlexGrid1(i, 2) <> "" And Not (i = C1FlexGrid1.RowSel) Then
                    If C1FlexGrid1.GetCellStyleDisplay(i, 2).ForeColor = Color.Red Then
                        Money1 = Money1 - CLng(C1FlexGrid1(i, 2))
                    Else
                        Money1 = Money1 + CLng(C1FlexGrid1(i, 2))
                    End If
                End If
                If C1FlexGrid1(i, 3) <> "" And Not (i = C1FlexGrid1.RowSel) Then
                    If C1FlexGrid1.GetCellStyleDisplay(i, 3).ForeColor = Color.Red Then
                        Money2 = Money2 - CLng(C1FlexGrid1(i, 3))
                    Else
                        Money2 = Money2 + CLng(C1FlexGrid1(i, 3))
                    End If
                End If
            Next
            ' When the totals already match, or the selected column is not 2 or 3, no cell
            ' changes, but SumAccount still runs.
            If Money1 <> Money2 Then
                Select Case C1FlexGrid1.ColSel
                    Case 2
                        C1FlexGrid1.Item(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel) = Math.Abs(Money2 - Money1)
                        If Money2 - Money1 < 0 Then
                            Dim CR As C1.Win.C1FlexGrid.CellRange = C1FlexGrid1.GetCellRange(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel)
                            CR.StyleNew.ForeColor = Color.Red
                        Else
                            Dim CR As C1.Win.C1FlexGrid.CellRange = C1FlexGrid1.GetCellRange(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel)
                            CR.StyleNew.ForeColor = Color.Black
                        End If
                    Case 3
                        C1FlexGrid1.Item(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel) = Math.Abs(Money1 - Money2)
                        If Money1 - Money2 < 0 Then
                            Dim CR As C1.Win.C1FlexGrid.CellRange = C1FlexGrid1.GetCellRange(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel)
                            CR.StyleNew.ForeColor = Color.Red
                        Else
                            Dim CR As C1.Win.C1FlexGrid.CellRange = C1FlexGrid1.GetCellRange(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel)
                            CR.StyleNew.ForeColor = Color.Black
                        End If
                End Select
            End If
            SumAccount()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns EmptyValue unquoted, so callers can pass SQL literals such as Null or '0'. Other
    ''' text is quoted with its embedded quotes doubled, so 3'5 becomes '3''5'.
    ''' </summary>
    Private Function QuotedOr(ByVal Value As String, ByVal EmptyValue As String) As String
        If String.IsNullOrEmpty(Value) Then
            Return EmptyValue
        End If
        Return "'" & Replace(Value, "'", "''") & "'"
    End Function

End Class
