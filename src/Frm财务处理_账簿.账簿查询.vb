Imports System.Data.OleDb

Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Runs once the window first appears and branches on the window title to build one of ten
    ''' ledger or report views. Most branches show a modal filter form first, through the form's
    ''' default instance, so its fields keep their values after it closes. The view is built only
    ''' when that form returns OK. A built view concatenates a Jet SQL query from the filter values,
    ''' fills MyTable, binds it to C1FlexGrid1, lays out the headers and writes a summary of the
    ''' filter into FrmMdi.Msg.
    ''' </summary>
    Private Sub Frm账簿_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' 发生额表达式 collects the extra WHERE conditions for the voucher summary. 行定义 accumulates the
        ' general-ledger query, one UNION block at a time.
        Dim 发生额表达式, 行定义 As String
        Try
            ' A title that matches none of the cases below leaves the window empty.
            Select Case Me.Text
                Case "会计分录序时簿"
                    新增.Visible = True
                    复制.Visible = True
                    凭证.Visible = True
                    审核.Visible = True
                    销章.Visible = True
                    作废.Visible = True
                    恢复.Visible = True
                    删除.Visible = True
                    反过账.Visible = True
                    操作.Visible = True
                    ' Delimiter puts a separator before this command link on the ribbon.
                    C1CommandLink22.Delimiter = True
                    ' The shared voucher filter form gets this window's title before it is shown.
                    ' AddFlex loads the journal only when the form returns OK. 全部销章 later reuses
                    ' the same form's SQLresult as its WHERE text.
                    Frm凭证过滤.Text = "会计分录序时簿"
                    If Frm凭证过滤.ShowDialog = Windows.Forms.DialogResult.OK Then AddFlex()
                ' 凭证汇总表 sums debits and credits per account over a date range and ends with one
                ' total row.
                Case "凭证汇总表"
                    Frm凭证汇总.Text = "凭证汇总表"
                    ' The range choice becomes a posting condition: 所有凭证 adds nothing, 未过账凭证 keeps
                    ' unposted lines and 已过账凭证 keeps posted ones. Each piece starts with AND, so
                    ' it can be appended straight after 作废标志=FALSE in every subquery.
                    If Frm凭证汇总.ShowDialog = Windows.Forms.DialogResult.OK Then
                        发生额表达式 = Frm凭证汇总.范围.Text.Replace("所有凭证", "").Replace("未过账凭证", " AND 过账标志=FALSE").Replace("已过账凭证", " AND 过账标志=TRUE")
                        ' Choosing a specific voucher word also limits the voucher number range.
                        ' Val turns a blank or non-numeric box into 0, so with both number boxes
                        ' empty the condition reads BETWEEN 0 AND 0.
                        If Frm凭证汇总.凭证字.Text <> "<全部>" Then 发生额表达式 = 发生额表达式 & " AND 凭证字='" & EscapeQuotes(Frm凭证汇总.凭证字.Text) & "' AND 凭证号 BETWEEN " & Val(Frm凭证汇总.起始凭证号.Text).ToString & " AND " & Val(Frm凭证汇总.终止凭证号.Text).ToString
                        MyTable = New Data.DataTable
                        MyTable.TableName = "凭证汇总表"
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        ' For each account at or above the chosen level, two correlated subqueries
                        ' sum the debit and the credit of every non-void voucher line whose code
                        ' starts with that account code. A parent's figure therefore includes all
                        ' its sub-accounts: account 1002 picks up lines on 100201 and 100202. The
                        ' outer WHERE drops accounts with neither sum. UNION ALL then adds one 合计
                        ' row summed over every voucher line in the range, whatever its account.
                        ' Zero sums show blank; others get thousands separators and two decimals.
                        MyDa.SelectCommand = New Data.OleDb.OleDbCommand("SELECT 科目代码,科目名称," & _
                                "IIF(借方金额1='0','',Format(借方金额1,'#,##0.00')) AS 借方金额," & _
                                "IIF(贷方金额1='0','',Format(贷方金额1,'#,##0.00')) AS 贷方金额 " & _
                                "FROM (SELECT 会计科目_1.科目代码 AS 科目代码, 会计科目_1.科目名称 AS 科目名称," & _
                                "(SELECT Sum(借方金额) AS 借方金额总计 FROM 记账凭证 WHERE 记账凭证.科目代码 LIKE 会计科目_1.科目代码+'%' AND 记账凭证.日期 BETWEEN #" & _
                                Frm凭证汇总.起始日期.Value.ToShortDateString & "# AND #" & Frm凭证汇总.终止日期.Value.ToShortDateString & _
                                "# AND 作废标志=FALSE" & 发生额表达式 & ") AS 借方金额1," & _
                                "(SELECT Sum(贷方金额) AS 贷方金额总计 FROM 记账凭证 WHERE 记账凭证.科目代码 LIKE 会计科目_1.科目代码+'%' AND 记账凭证.日期 BETWEEN #" & _
                                Frm凭证汇总.起始日期.Value.ToShortDateString & "# AND #" & Frm凭证汇总.终止日期.Value.ToShortDateString & _
                                "# AND 作废标志=FALSE" & 发生额表达式 & ") AS 贷方金额1 " & _
                                " FROM 会计科目 AS 会计科目_1 WHERE 会计科目_1.科目级别<=" & Frm凭证汇总.科目级别.Value.ToString & _
                                " GROUP BY 科目代码,科目名称 ORDER BY 科目代码, 科目名称 DESC) WHERE (借方金额1 IS NOT NULL OR 贷方金额1 IS NOT NULL)" & _
                                " UNION ALL SELECT 科目代码,科目名称," & _
                                "IIF(借方金额1=0,'',Format(借方金额1,'#,##0.00')) AS 借方金额," & _
                                "IIF(贷方金额1=0,'',Format(贷方金额1,'#,##0.00')) AS 贷方金额 " & _
                                "FROM (SELECT '' AS 科目代码,'合计' AS 科目名称," & _
                                "SUM(借方金额) AS 借方金额1," & _
                                "SUM(贷方金额) AS 贷方金额1" & _
                                " FROM 记账凭证 WHERE 记账凭证.日期 BETWEEN #" & Frm凭证汇总.起始日期.Value.ToShortDateString & _
                                "# AND #" & Frm凭证汇总.终止日期.Value.ToShortDateString & "# AND 作废标志=FALSE" & 发生额表达式 & ")", FrmLogin.SystemCon)
                        MyDa.Fill(MyTable)
                        C1FlexGrid1.DataSource = MyTable
                        ' The 合计 block comes after the account rows in the UNION ALL, and the last
                        ' grid row is the one tinted as the total.
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 217)
                        FieldSet()
                        ' The status text repeats the filter. The voucher word gets 字 appended
                        ' unless it is <全部>. A number range of 0～0 is dropped, so leaving both
                        ' number boxes at 0 shows no range.
                        FrmMdi.Msg.Text = "汇总日期：" & Frm凭证汇总.起始日期.Value.ToShortDateString() & " 至 " & Frm凭证汇总.终止日期.Value.ToShortDateString() & _
                            "  凭证字：" & (Frm凭证汇总.凭证字.Text & "字").Replace("<全部>字", "<全部>") & (Frm凭证汇总.起始凭证号.Text & "～" & Frm凭证汇总.终止凭证号.Text).Replace("0～0", "") & _
                             "  汇总级别：" & Frm凭证汇总.科目级别.Value.ToString & "级"
                    End If
                ' 总分类账 gives each account an opening row, then a 本期合计 row and a 本年累计 row for every
                ' period that has vouchers. The running balance is computed afterwards in code.
                ' The 明细账 command shown here opens a detail ledger that reads Frm总账过滤's fields, so
                ' that form must still hold this window's filter when the command is clicked.
                Case "总分类账"
                    明细账.Visible = True
                    Frm总账过滤.Text = "总分类账"
                    ' Period texts of the form YYYY年MM月 become the number YYYY.MM: 年 is replaced
                    ' by a dot and 月 is dropped, and 会计期间 is compared against that number. The
                    ' first block gives one opening row per account. Code and name are indented
                    ' two spaces per level below 1, so a level-3 account gets four. The summary
                    ' reads 年初余额 when the start month is 01 and 期初余额 otherwise.
                    If Frm总账过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                        行定义 = "SELECT 代码 AS 科目代码, 科目名称,期间,摘要,IIF(借方1=0,NULL,借方1) AS 借方,IIF(贷方1=0,NULL,贷方1) AS 贷方,借贷方向,余额 FROM " & _
                            "(SELECT 科目代码,SPACE((科目级别-1)*2)+科目代码 AS 代码, SPACE((科目级别-1)*2)+科目名称 AS 科目名称, '" & Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                            "' AS 期间, IIF(RIGHT('" & Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                            "',2)='01','年初余额','期初余额') AS 摘要, 0 AS 借方1,0 AS 贷方1,借贷方向 AS 借贷方向, (SELECT Sum(期初余额*IIF(借贷方向='借',1,-1)) FROM 会计科目 AS 会计科目_2 WHERE 会计科目_2.科目代码 LIKE 会计科目.科目代码+'%') AS 科目期初,(SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 会计期间<" & _
                            Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                        " AND 作废标志=FALSE  " & Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                       " AND 记账凭证.科目代码 LIKE 会计科目.科目代码+'%')  AS 凭证期初,IIF(凭证期初 IS NULL,0,凭证期初)+IIF(科目期初 IS NULL,0,科目期初) AS 余额 FROM 会计科目 WHERE 科目级别<=" & Frm总账过滤.科目级别.Value.ToString & _
                        " AND (科目代码 Between '" & EscapeQuotes(Frm总账过滤.起始科目.Text) & "' AND '" & EscapeQuotes(Frm总账过滤.终止科目.Text) & "' OR 科目代码 LIKE '" & EscapeQuotes(Frm总账过滤.终止科目.Text) & "%') ORDER BY 科目代码"

                        ' The opening row's balance is the account's and its sub-accounts' opening
                        ' balances, with 借 counted plus and anything else minus, plus the net
                        ' debit minus credit of earlier non-void vouchers. For example, 500 on a 借
                        ' account with earlier vouchers netting −200 gives 300. The replace on
                        ' 包括未过账凭证 yields 'AND 过账标志=TRUE ' when the box is unchecked and nothing
                        ' when it is checked. Only the distinct periods in range that have voucher
                        ' lines get period blocks.
                        Cmd = New OleDbCommand("SELECT DISTINCT 会计期间 FROM 记账凭证 WHERE 记账凭证.会计期间 between " & Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                                  " AND " & Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                        ' Myreader runs on FrmLogin.SystemCon while 行定义 grows. It has to be closed
                        ' before the adapter below runs its query on the same connection, since an
                        ' OleDb connection serves one open reader at a time.
                        Myreader = Cmd.ExecuteReader
                        ' Each period adds two UNION blocks per account. 本期合计 sums that period's
                        ' debits and credits. 本年累计 sums from period YYYY.01 through this one,
                        ' taking the year from the period's first four characters. When that year
                        ' equals the first four characters of 启用期间 in 账套设置, the 累计借方 and 累计贷方 of
                        ' the account and its sub-accounts are added. Both blocks fill 余额 with 0
                        ' and 借贷方向 with 平; the loop below sets the real figures.
                        Do While Myreader.Read
                            行定义 = 行定义 & " UNION SELECT 科目代码,'' AS 代码, '' AS 科目名称,'" & Myreader.Item("会计期间").ToString & _
                                         "' AS 期间,'本期合计' AS 摘要,(SELECT SUM(借方金额) FROM 记账凭证 WHERE 科目代码 LIKE 会计科目.科目代码+'%' AND 会计期间=" & Myreader.Item("会计期间").ToString & _
                                           "  AND 作废标志=FALSE  " & Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                         ") AS 借方," & _
                                         "(SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码 LIKE 会计科目.科目代码+'%' AND 会计期间=" & Myreader.Item("会计期间").ToString & _
                                         "  AND 作废标志=FALSE  " & Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                         ") AS 贷方,'平' AS 借贷方向,0 AS 凭证期初,0 AS 科目期初,0 AS 余额 FROM 会计科目 WHERE 科目级别<=" & Frm总账过滤.科目级别.Value.ToString & _
                                          " AND (科目代码 Between '" & EscapeQuotes(Frm总账过滤.起始科目.Text) & "' AND '" & EscapeQuotes(Frm总账过滤.终止科目.Text) & "' OR 科目代码 LIKE '" & EscapeQuotes(Frm总账过滤.终止科目.Text) & "%') " & _
                                          "UNION SELECT 科目代码,'' AS 代码, '' AS 科目名称,'" & Myreader.Item("会计期间").ToString & _
                                          "' AS 期间,'本年累计' AS 摘要,(SELECT SUM(借方金额) FROM 记账凭证 WHERE 科目代码 LIKE 会计科目.科目代码+'%' AND (会计期间 BETWEEN " & Myreader.Item("会计期间").ToString.Substring(0, 4) & _
                                            ".01 AND " & Myreader.Item("会计期间").ToString & ") AND 作废标志=FALSE  " & Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                          ")+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & Myreader.Item("会计期间").ToString.Substring(0, 4) & _
                                            "',(SELECT SUM(累计借方) FROM 会计科目 AS B WHERE B.科目代码 LIKE 会计科目.科目代码+'%'),0) AS 借方,(SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码 LIKE 会计科目.科目代码+'%' AND (会计期间 BETWEEN " & _
                                            Myreader.Item("会计期间").ToString.Substring(0, 4) & ".01 AND " & Myreader.Item("会计期间").ToString & _
                                            ") AND 作废标志=FALSE  " & Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                            ")+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & Myreader.Item("会计期间").ToString.Substring(0, 4) & _
                                            "',(SELECT SUM(累计贷方) FROM 会计科目 AS B WHERE B.科目代码 LIKE 会计科目.科目代码+'%'),0) AS 贷方,'平' AS 借贷方向,0 AS 凭证期初,0 AS 科目期初,0 AS 余额 FROM 会计科目 WHERE 科目级别<=" & _
                                            Frm总账过滤.科目级别.Value.ToString & " AND (科目代码 Between '" & EscapeQuotes(Frm总账过滤.起始科目.Text) & "' AND '" & EscapeQuotes(Frm总账过滤.终止科目.Text) & "' OR 科目代码 LIKE '" & EscapeQuotes(Frm总账过滤.终止科目.Text) & "%')"
                        Loop
                        Myreader.Close()
                        行定义 = 行定义 & IIf(行定义.EndsWith("ORDER BY 科目代码"), ")", " GROUP BY 科目代码,科目名称,借贷方向 ORDER BY 科目代码, 科目名称 DESC,期间,摘要 DESC)")
                        MyTable = New Data.DataTable
                        MyTable.TableName = "总分类账"
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        MyDa.SelectCommand = New Data.OleDb.OleDbCommand(行定义, FrmLogin.SystemCon)
                        MyDa.Fill(MyTable)
                        C1FlexGrid1.DataSource = MyTable
                        ' DS holds the signed running balance of the current account, with debit
                        ' positive. Each opening row resets it, and each 本年累计 row re-reads it, so
                        ' it can be carried into the next period.
                        Dim DS As Double = 0
                        For I As Int16 = 1 To C1FlexGrid1.Rows.Count - 1     '计算余额方向,及余额公式
                            ' An opening row's SQL balance becomes the new starting balance; a
                            ' NULL balance counts as 0.
                            If C1FlexGrid1.Rows(I).Item("摘要") = "年初余额" Or C1FlexGrid1.Rows(I).Item("摘要") = "期初余额" Then
                                If Not IsDBNull(MyTable.Rows(I - 1).Item("余额")) Then
                                    ' DS is read while 余额 is still signed, before the display
                                    ' conversion at the end of this same pass replaces it.
                                    DS = MyTable.Rows(I - 1).Item("余额")
                                Else : DS = 0
                                End If
                            ElseIf C1FlexGrid1.Rows(I).Item("摘要") = "本期合计" Then
                                ' For a 本期合计 row, the row above gets a border (direction value 2)
                                ' and this row a light tint. Its 余额 becomes DS plus its debit
                                ' minus its credit, with a NULL side counting as nothing. DS
                                ' itself is not moved here.
                                C1FlexGrid1.Rows(I - 1).StyleNew.Border.Direction = CType(2, C1.Win.C1FlexGrid.BorderDirEnum)
                                C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                                Select Case True
                                    ' The four cases cover every mix of NULL debit and credit.
                                    ' With DS 300: debit 100 and credit 50 give 350; a credit of
                                    ' 50 alone gives 250; neither side gives 300.
                                    Case IsDBNull(MyTable.Rows(I - 1).Item("借方")) And IsDBNull(MyTable.Rows(I - 1).Item("贷方"))
                                        MyTable.Rows(I - 1).Item("余额") = DS
                                    Case IsDBNull(MyTable.Rows(I - 1).Item("借方")) And Not IsDBNull(MyTable.Rows(I - 1).Item("贷方"))
                                        MyTable.Rows(I - 1).Item("余额") = DS - MyTable.Rows(I - 1).Item("贷方")
                                    Case Not IsDBNull(MyTable.Rows(I - 1).Item("借方")) And IsDBNull(MyTable.Rows(I - 1).Item("贷方"))
                                        MyTable.Rows(I - 1).Item("余额") = DS + MyTable.Rows(I - 1).Item("借方")
                                    Case Not IsDBNull(MyTable.Rows(I - 1).Item("借方")) And Not IsDBNull(MyTable.Rows(I - 1).Item("贷方"))
                                        MyTable.Rows(I - 1).Item("余额") = DS + MyTable.Rows(I - 1).Item("借方") - MyTable.Rows(I - 1).Item("贷方")
                                End Select
                            ElseIf C1FlexGrid1.Rows(I).Item("摘要") = "本年累计" Then
                                ' A 本年累计 row does not compute its own balance. It takes the 本期合计
                                ' row above, whose 余额 has already become an absolute amount with a
                                ' direction. It restores the sign by multiplying with 1 for 借, −1
                                ' for 贷 and 0 for 平, so 250 贷 becomes −250. A blank balance above,
                                ' as a 平 row leaves, gives 0.
                                C1FlexGrid1.Rows(I - 1).StyleNew.Border.Direction = CType(2, C1.Win.C1FlexGrid.BorderDirEnum)
                                C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                                If IsDBNull(MyTable.Rows(I - 2).Item("余额")) Then
                                    MyTable.Rows(I - 1).Item("余额") = 0
                                Else
                                    MyTable.Rows(I - 1).Item("余额") = MyTable.Rows(I - 2).Item("余额") * MyTable.Rows(I - 2).Item("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0")
                                End If
                                ' This signed period-end balance becomes DS, the start for the
                                ' same account's next 本期合计.
                                DS = MyTable.Rows(I - 1).Item("余额")
                            End If
                            ' Every row ends in display form. A zero balance shows 平 with a blank
                            ' amount, a positive one shows 借, and a negative one shows 贷 with its
                            ' absolute value, so −250 shows as 贷 250. The sign is lost here, which
                            ' is why the 本年累计 step rebuilds it from the direction text.
                            Select Case MyTable.Rows(I - 1).Item("余额")
                                Case 0
                                    MyTable.Rows(I - 1).Item("借贷方向") = "平"
                                    MyTable.Rows(I - 1).Item("余额") = DBNull.Value
                                Case Is > 0
                                    MyTable.Rows(I - 1).Item("借贷方向") = "借"
                                Case Is < 0
                                    MyTable.Rows(I - 1).Item("借贷方向") = "贷"
                                    MyTable.Rows(I - 1).Item("余额") = Math.Abs(MyTable.Rows(I - 1).Item("余额"))
                            End Select
                        Next
                        FieldSet()
                        ' Merging is limited to fixed rows, and row 0 may merge, so neighbouring
                        ' header cells with equal text in row 0 can join.
                        C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                        ' Captioned 余额, the direction column's header can merge with the adjoining
                        ' 余额 amount header when that one reads 余额 too. The pair then shows as one
                        ' 余额 heading over direction and amount.
                        C1FlexGrid1.Cols("借贷方向").Caption = "余额"
                        C1FlexGrid1.Rows(0).AllowMerging = True
                        C1FlexGrid1.GetMergedRange(0, C1FlexGrid1.Cols.IndexOf("借贷方向"), True)
                        ' The status text echoes the periods, account range and level that
                        ' produced the view.
                        FrmMdi.Msg.Text = "期间： " & Frm总账过滤.起始期间.Text & "至" & Frm总账过滤.终止期间.Text & "    科目：" & Frm总账过滤.起始科目.Text & " - " & Frm总账过滤.终止科目.Text & "  汇总级别：" & Frm总账过滤.科目级别.Value.ToString & "级"
                    End If
                ' 明细分类账 keeps the accounts to show in MxTable, with MxRowSel pointing at the
                ' current one, and hands over to KmSel. The 最前/上一/下一/最后 commands and continuous
                ' print and preview are shown for this view.
                Case "明细分类账"
                    最前.Visible = True
                    上一.Visible = True
                    下一.Visible = True
                    最后.Visible = True
                    凭证查看.Enabled = False
                    连续打印.Visible = True
                    连续预览.Visible = True
                    ' If any open window is titled 总分类账, this window is treated as the drill-down
                    ' from it. 明细账_Click has already filled BeginKm, EndKm, Kmjb, KmCheck and the
                    ' dates before Show. The filter dialog is therefore skipped and the account
                    ' list is built from those fields.
                    For Each M As Form In My.Application.OpenForms
                        If M.Text = "总分类账" Then
                            Dim MyDa2 As New Data.OleDb.OleDbDataAdapter
                            Me.MxTable = New Data.DataTable
                            Me.MxTable.TableName = "A"
                            ' The list takes codes at or above level Kmjb from BeginKm to EndKm,
                            ' plus any code starting with EndKm. The LIKE part is needed because
                            ' sub-account codes sort after their parent as text. With the range
                            ' 1001 to 1002, 100201 is greater than 1002, so BETWEEN alone would
                            ' drop it.
                            MyDa2.SelectCommand = New OleDb.OleDbCommand("SELECT 科目代码,科目全称 FROM 会计科目 WHERE 科目级别<=" & Me.Kmjb & _
                                                   " AND (科目代码 BETWEEN '" & EscapeQuotes(Me.BeginKm) & "' AND '" & EscapeQuotes(Me.EndKm) & "' OR 科目代码 LIKE '" & EscapeQuotes(Me.EndKm) & "%') ORDER BY 科目代码", FrmLogin.SystemCon)
                            MyDa2.Fill(Me.MxTable)
                            ' MxTable and MxRowSel have to be set before KmSel is called, which
                            ' starts it on the first account of the list.
                            Me.MxRowSel = 0
                            Me.KmSel()
                            ' Leaves the whole handler, so the filter dialog below is not shown as
                            ' well.
                            Exit Sub
                        End If
                    Next
                    '=================================================设定过滤条件====================================================
                    Frm明细账过滤.Text = "明细分类账"
                    ' On OK, the dialog's choices are copied into this window's own fields, the
                    ' same ones the drill-down path fills. KmSel therefore reads one set of fields
                    ' whichever path ran.
                    If Frm明细账过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                        凭证查看.Visible = True
                        Me.BeginDate = Frm明细账过滤.起始期间.Text
                        Me.BeginKm = Frm明细账过滤.起始科目.Text
                        Me.EndDate = Frm明细账过滤.终止期间.Text
                        Me.EndKm = Frm明细账过滤.终止科目.Text
                        ' Kmjb holds the level as text and is pasted unquoted into the account
                        ' query.
                        Me.Kmjb = Frm明细账过滤.科目级别.Value.ToString
                        Me.KmCheck = Frm明细账过滤.包括未过账凭证.Checked.ToString
                        Dim MyDa2 As New Data.OleDb.OleDbDataAdapter
                        Me.MxTable = New Data.DataTable
                        Me.MxTable.TableName = "A"
                        MyDa2.SelectCommand = New OleDb.OleDbCommand("SELECT 科目代码,科目全称 FROM 会计科目 WHERE 科目级别<=" & Me.Kmjb & _
                                                   " AND (科目代码 BETWEEN '" & EscapeQuotes(Me.BeginKm) & "' AND '" & EscapeQuotes(Me.EndKm) & "' OR 科目代码 LIKE '" & EscapeQuotes(Me.EndKm) & "%') ORDER BY 科目代码", FrmLogin.SystemCon)
                        MyDa2.Fill(Me.MxTable)
                        Me.MxRowSel = 0
                        Me.KmSel() '科目过滤
                    End If
                ' 多栏式明细账 lists the voucher lines under one parent account, 上级科目, with a running
                ' balance. It also spreads each line's amount into extra columns, one for each row
                ' of the plan grid on Frm多栏式明细账.
                Case "多栏式明细账"
                    Dim 发生额 As String
                    ' The plan form is titled and shown modally. Its plan grid is read throughout
                    ' this branch after the dialog closes.
                    Frm多栏式明细账.Text = "多栏式明细账"
                    ' Nothing is built unless the dialog returns OK and a plan name is filled in.
                    ' And evaluates both sides, so Planname is read even after a cancel.
                    If Frm多栏式明细账.ShowDialog = Windows.Forms.DialogResult.OK And Frm多栏式明细账.Planname.Text <> "" Then
                        ' The row-change handler is detached while the grid is rebound and
                        ' rewritten, then attached again at the end. C1FlexGrid1_RowColChange
                        ' therefore does not react to the many row writes below.
                        RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
                        凭证查看.Visible = True
                        凭证查看.Enabled = False
                        '标题行设置================================================
                        C1FlexGrid1.Rows.Fixed = 1
                        ' The plan name goes into the status text here and is read back from it,
                        ' prefix stripped, to choose the column definitions. Changing this text
                        ' changes which 列属性 rows are used.
                        FrmMdi.Msg.Text = "多栏账名称：" & Frm多栏式明细账.Planname.Text
                        ' Each plan row adds an empty text column named by its 栏目名称 to the query;
                        ' plan rows A and B append ",'' AS A,'' AS B". 发生额 starts as Nothing,
                        ' which + concatenation treats as empty.
                        For I As Int16 = 1 To Frm多栏式明细账.C1FlexGrid1.Rows.Count - 1       '建立分述表达式
                            发生额 = 发生额 + ",'' AS " + Frm多栏式明细账.C1FlexGrid1.Rows.Item(I).Item("栏目名称")
                        Next
                        ' The query defines the standard columns. The plan's extra columns stay
                        ' empty strings until the loop after the fill writes into them.
                        MyTable = New Data.DataTable
                        MyTable.TableName = "多栏式明细账"
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        ' Rows are tagged by ID and sorted by date and then ID. ID 0 is the
                        ' opening row, dated the first of the start month, with the opening
                        ' balance of 上级科目 and all its sub-accounts. ID 1 is each voucher line
                        ' under 上级科目 in the period range. ID 2 is 本期合计 and ID 3 is 本年累计 for each
                        ' period. The start period's totals are also produced by separate blocks,
                        ' and plain UNION drops a row that duplicates another exactly.
                        MyDa.SelectCommand = New OleDb.OleDbCommand("SELECT 日期1 AS 日期,凭证字号,摘要,IIF(借方金额1<>0,借方金额1,NULL)" & _
                                                                    " AS 借方金额,IIF(贷方金额1<>0,贷方金额1,NULL) AS 贷方金额,借贷方向,IIF(余额1 IS NOT NULL,FORMAT(余额1,'#,##0.00'),NULL) AS 余额" & 发生额 & _
                            " FROM (SELECT 0 AS ID,DateSerial(YEAR('" & Frm多栏式明细账.起始期间.Value.ToShortDateString & "'),MONTH('" & Frm多栏式明细账.起始期间.Value.ToShortDateString & _
                                                                     "'),1) AS 日期1,'' AS 凭证字号,IIF(MONTH(日期1)='1','年初余额','期初余额') AS 摘要,0 AS 借方金额1,0 AS 贷方金额1,SWITCH(SUM(余额2.期初)>0,'借',SUM(余额2.期初)<0,'贷',SUM(余额2.期初)=0,'平') AS 借贷方向,IIF(借贷方向='平',NULL,ABS(SUM(余额2.期初))) AS 余额1 FROM (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初 FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                                                     Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                      " GROUP BY 科目代码) AS 期初 RIGHT JOIN 会计科目 ON 期初.科目代码=会计科目.科目代码) AS 余额1 LEFT JOIN (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初 FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                                                     Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                      " GROUP BY 科目代码) AS 期初 RIGHT JOIN 会计科目 ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' WHERE 余额1.科目代码='" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & _
                                                                     "' GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 ORDER BY 余额1.科目代码 UNION SELECT 1 AS ID,日期,(凭证字+ ' - '+STR(凭证号)) AS 凭证字号,摘要,IIF(借方金额<>0,借方金额,NULL) AS 借方,IIF(贷方金额<>0,贷方金额,NULL) AS 贷方,'' AS 借贷方向,0 AS 余额 FROM 记账凭证 WHERE 科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & "%' AND 会计期间 BETWEEN " & _
                                                                     Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm多栏式明细账.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                     " UNION ALL SELECT 2 AS ID,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期1, '' AS 凭证字号, '本期合计' AS 摘要, SUM(借方金额) AS 借方, SUM(贷方金额) AS 贷方, '' AS 借贷方向, 0 AS 余额 FROM 记账凭证 WHERE 科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & _
                                                                     "%' AND 会计期间 BETWEEN " & Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm多栏式明细账.终止期间.Text.Replace("年", ".").Replace("月", "") & _
                                                                     "  AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & " GROUP BY 会计期间" & _
                                                                     " UNION ALL SELECT 3 AS ID,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期1, '' AS 凭证字号, '本年累计' AS 摘要, (SELECT SUM(借方金额) FROM 记账凭证 AS 记账凭证1 WHERE 记账凭证1.科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & "%' AND 记账凭证1.会计期间 BETWEEN " & _
                                                                            "INT(记账凭证.会计期间) AND 记账凭证.会计期间 AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                            ") AS 借方金额,(SELECT SUM(贷方金额) FROM 记账凭证 AS 记账凭证1 WHERE 记账凭证1.科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & _
                                                                            "%' AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) AND 记账凭证.会计期间 AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                            ") AS 贷方金额, '' AS 借贷方向, 0 AS 余额 FROM 记账凭证 WHERE 科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & _
                                                                            "%' AND 会计期间 BETWEEN " & Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm多栏式明细账.终止期间.Text.Replace("年", ".").Replace("月", "") & _
                                                                            "  AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & " GROUP BY 会计期间" & _
                                                                            " UNION SELECT 2 AS ID,DateSerial(YEAR('" & Frm多栏式明细账.起始期间.Value.ToShortDateString & "'),MONTH('" & Frm多栏式明细账.起始期间.Value.ToShortDateString & _
                                                                            "')+1,1-1) AS 日期1, '' AS 凭证字号, '本期合计' AS 摘要, SUM(借方金额) AS 借方, SUM(贷方金额) AS 贷方, '' AS 借贷方向, 0 AS 余额 FROM 记账凭证 WHERE 科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & _
                                                                            "%' AND 会计期间=" & Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                                                                            "  AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & " UNION SELECT 3 AS ID,DateSerial(YEAR('" & _
                                                                            Frm多栏式明细账.起始期间.Value.ToShortDateString & "'),MONTH('" & Frm多栏式明细账.起始期间.Value.ToShortDateString & _
                                                                            "')+1,1-1) AS 日期1, '' AS 凭证字号, '本年累计' AS 摘要, SUM(借方金额) AS 借方, SUM(贷方金额) AS 贷方, '' AS 借贷方向, 0 AS 余额 FROM 记账凭证 WHERE 科目代码 LIKE '" & EscapeQuotes(Frm多栏式明细账.上级科目.Text) & _
                                                                            "%' AND 会计期间<=" & Frm多栏式明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                                                                            "  AND 作废标志=FALSE  " & Frm多栏式明细账.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & " ORDER BY 日期1,ID,凭证字号, 借方金额1, 贷方金额1)", FrmLogin.SystemCon)
                        ' Inside the query, periods become dates by padding. A period held as
                        ' YYYY.1, which has lost the trailing zero of month 10, is padded to seven
                        ' characters as YYYY.10, and its last two characters give the month.
                        ' DateSerial(y, m + 1, 0) then yields the last day of month m, the date
                        ' the total rows carry. 本年累计 runs from INT(period), which is the bare year
                        ' and sorts before YYYY.01, up to the period itself.
                        MyDa.Fill(MyTable)
                        '将多级科目的金额放到相应的栏目 Start -----------------------------------------------------------------------------
                        For I As Int16 = 0 To MyTable.Rows.Count - 1
                            ' Only voucher lines are spread into plan columns: rows with one of
                            ' the four fixed summaries are skipped.
                            If MyTable.Rows(I).Item("摘要") <> "年初余额" And _
                                MyTable.Rows(I).Item("摘要") <> "期初余额" And MyTable.Rows(I).Item("摘要") <> "本期合计" And _
                                MyTable.Rows(I).Item("摘要") <> "本年累计" Then
                                ' The result does not carry the line's account code, so it is
                                ' fetched from 记账凭证 by date, voucher word, voucher number, summary
                                ' and amount. 凭证字号 was built as word + ' - ' + STR(number), and
                                ' STR puts a space before a positive number. For word X and number
                                ' 15 the text is 'X -  15', with the dash at index 2. Substring(0,
                                ' 1) gives X and Substring(5, 2) gives 15.
                                If Not IsDBNull(MyTable.Rows(I).Item("借方金额")) Then
                                    Cmd = New OleDbCommand("SELECT 科目代码 FROM 记账凭证 WHERE 日期=#" & _
                                                           MyTable.Rows(I).Item("日期").ToString & "# AND 凭证字='" & _
                                                           EscapeQuotes(MyTable.Rows(I).Item("凭证字号").ToString.Substring(0, MyTable.Rows(I).Item("凭证字号").ToString.IndexOf("-") - 1)) & _
                                                           "' AND 凭证号=" & MyTable.Rows(I).Item("凭证字号").ToString.Substring(MyTable.Rows(I).Item("凭证字号").ToString.IndexOf("-") + 3, Len(MyTable.Rows(I).Item("凭证字号").ToString) - MyTable.Rows(I).Item("凭证字号").ToString.IndexOf("-") - 3) & _
                                                           " AND 摘要='" & EscapeQuotes(MyTable.Rows(I).Item("摘要").ToString) & "' AND 借方金额=" & MyTable.Rows(I).Item("借方金额").ToString, FrmLogin.SystemCon)
                                    ' The account code is searched in column 2 of the plan grid
                                    ' from row 1, case-sensitive, whole match, with wrap-around.
                                    ' The matching row names the target column and its direction.
                                    ' A debit goes in unchanged for a 借 column and negated for a 贷
                                    ' column, so a debit of 100 in a 贷 column shows −100.00.
                                    Dim Str As Integer = Frm多栏式明细账.C1FlexGrid1.FindRow(Cmd.ExecuteScalar, 1, 2, True, True, True)
                                    MyTable.Rows(I).Item(Frm多栏式明细账.C1FlexGrid1.Rows.Item(Str).Item("栏目名称")) = Format((MyTable.Rows(I).Item("借方金额") * Frm多栏式明细账.C1FlexGrid1.Rows.Item(Str).Item("方向").ToString.Replace("借", "1").Replace("贷", "-1")), "N2")
                                End If
                                If Not IsDBNull(MyTable.Rows(I).Item("贷方金额")) Then
                                    Cmd = New OleDbCommand("SELECT 科目代码 FROM 记账凭证 WHERE 日期=#" & _
                                                            MyTable.Rows(I).Item("日期").ToString & "# AND 凭证字='" & _
                                                            EscapeQuotes(MyTable.Rows(I).Item("凭证字号").ToString.Substring(0, MyTable.Rows(I).Item("凭证字号").ToString.IndexOf("-") - 1)) & _
                                                            "' AND 凭证号=" & MyTable.Rows(I).Item("凭证字号").ToString.Substring(MyTable.Rows(I).Item("凭证字号").ToString.IndexOf("-") + 3, Len(MyTable.Rows(I).Item("凭证字号").ToString) - MyTable.Rows(I).Item("凭证字号").ToString.IndexOf("-") - 3) & _
                                                            " AND 摘要='" & EscapeQuotes(MyTable.Rows(I).Item("摘要").ToString) & "' AND 贷方金额=" & MyTable.Rows(I).Item("贷方金额").ToString, FrmLogin.SystemCon)
                                    Dim Str As Integer = Frm多栏式明细账.C1FlexGrid1.FindRow(Cmd.ExecuteScalar, 1, 2, True, True, True)
                                    ' Credits take the opposite signs: a credit of 200 shows
                                    ' 200.00 in a 贷 column and −200.00 in a 借 column.
                                    MyTable.Rows(I).Item(Frm多栏式明细账.C1FlexGrid1.Rows.Item(Str).Item("栏目名称")) = Format((MyTable.Rows(I).Item("贷方金额") * Frm多栏式明细账.C1FlexGrid1.Rows.Item(Str).Item("方向").ToString.Replace("借", "-1").Replace("贷", "1")), "N2")
                                End If
                            End If
                        Next
                        '将多级科目的金额放到相应的栏目 End------------------------------------------------------------------------------
                        C1FlexGrid1.DataSource = MyTable
                        ' Column layout comes from the plan's 列属性 rows ordered by 排序. The rows are
                        ' applied to columns 0, 1, 2 … in turn, so the Kth shown definition
                        ' renames and formats grid column K, and the query's column order must
                        ' match that list. Setting Name is what lets the code below address
                        ' columns as Cols("日期") or Rows(0).Item("借贷方向").
                        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体='" & EscapeQuotes(FrmMdi.Msg.Text.Replace("多栏账名称：", "")) & "' AND 显示=True ORDER BY 排序 ASC", FrmLogin.SystemCon)
                        Myreader = Cmd.ExecuteReader
                        Dim K As Int16 = 0
                        Do While Myreader.Read
                            C1FlexGrid1.Cols(K).Name = Myreader.Item("列名")
                            C1FlexGrid1.Cols(K).Caption = Myreader.Item("列名")
                            C1FlexGrid1.Cols(K).Width = CInt(Myreader.Item("列宽"))
                            C1FlexGrid1.Cols(K).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter '标题行居中
                            ' 日期 columns show as yyyy-MM-dd, 实数 columns as right-aligned N2, and
                            ' 文本 columns left-aligned. Any other type keeps the grid's own
                            ' settings.
                            Select Case Myreader.Item("数据类型")
                                Case "日期"
                                    C1FlexGrid1.Cols(K).DataType = GetType(System.DateTime)
                                    C1FlexGrid1.Cols(K).Format = "yyyy-MM-dd"
                                    C1FlexGrid1.Cols(K).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                Case "实数"
                                    C1FlexGrid1.Cols(K).DataType = GetType(System.Double)
                                    C1FlexGrid1.Cols(K).Format = "N2"
                                    C1FlexGrid1.Cols(K).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                Case "文本"
                                    C1FlexGrid1.Cols(K).DataType = GetType(System.String)
                                    C1FlexGrid1.Cols(K).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                            End Select
                            K = K + 1
                        Loop
                        Myreader.Close()
                        ' A second fixed row is added and filled with a copy of row 0, so every
                        ' column has the same header text in both rows. Where a column allows
                        ' merging, the two cells join into one tall header.
                        C1FlexGrid1.Rows.Fixed = 2
                        For I As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                            C1FlexGrid1.Rows(1).Item(I) = C1FlexGrid1.Rows(0).Item(I)
                        Next
                        '行分组标题===========================================
                        C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                        ' Row 0 may merge sideways. Both 借贷方向 and an amount header reading 余额 then
                        ' form one 余额 group. Row 1 shows 方向 over the direction column and nothing
                        ' over the amount.
                        C1FlexGrid1.Rows(0).AllowMerging = True
                        C1FlexGrid1.Rows(0).Item("借贷方向") = "余额"
                        C1FlexGrid1.Rows(1).Item("借贷方向") = "方向"
                        C1FlexGrid1.Rows(1).Item("余额") = ""
                        ' These five columns may merge down, so each keeps a single header
                        ' spanning both fixed rows.
                        C1FlexGrid1.Cols("日期").AllowMerging = True
                        C1FlexGrid1.Cols("凭证字号").AllowMerging = True
                        C1FlexGrid1.Cols("摘要").AllowMerging = True
                        C1FlexGrid1.Cols("借方金额").AllowMerging = True
                        C1FlexGrid1.Cols("贷方金额").AllowMerging = True
                        ' Each plan column's row-0 header becomes its direction plus 方, such as 借方
                        ' or 贷方. Neighbouring plan columns of the same direction merge under one
                        ' heading, while row 1 keeps each column's own name.
                        For I As Int16 = 1 To Frm多栏式明细账.C1FlexGrid1.Rows.Count - 1
                            C1FlexGrid1.Rows(0).Item(Frm多栏式明细账.C1FlexGrid1.Rows.Item(I).Item("栏目名称")) = Frm多栏式明细账.C1FlexGrid1.Rows.Item(I).Item("方向").ToString & "方"
                        Next
                        '设置合计、累计底色===============================
                        For I As Int16 = 0 To MyTable.Rows.Count - 1
                            Select Case True
                                Case MyTable.Rows(I).Item("摘要") = "年初余额" Or MyTable.Rows(I).Item("摘要") = "期初余额"
                                    C1FlexGrid1.Rows(I + 2).StyleNew.BackColor = Color.FromArgb(247, 244, 239)
                                Case MyTable.Rows(I).Item("摘要") = "本期合计"
                                    C1FlexGrid1.Rows(I + 2).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                                    ' Rows are handled top-down, so the row above already holds
                                    ' its final direction and balance when a total row copies
                                    ' them. 本期合计 thus shows the balance after its period's last
                                    ' line, and 本年累计 repeats it.
                                    MyTable.Rows(I).Item("借贷方向") = MyTable.Rows(I - 1).Item("借贷方向")
                                    MyTable.Rows(I).Item("余额") = MyTable.Rows(I - 1).Item("余额")
                                Case MyTable.Rows(I).Item("摘要") = "本年累计"
                                    C1FlexGrid1.Rows(I + 2).StyleNew.BackColor = Color.FromArgb(222, 239, 199)
                                    MyTable.Rows(I).Item("借贷方向") = MyTable.Rows(I - 1).Item("借贷方向")
                                    MyTable.Rows(I).Item("余额") = MyTable.Rows(I - 1).Item("余额")
                                ' A voucher line's balance is the row above's balance, re-signed
                                ' by its direction, plus this debit or minus this credit. If the
                                ' row above has no balance (平), the line starts from its own
                                ' amount. For example, 300 贷 above and a debit of 500 give −300 +
                                ' 500 = 200, shown as 借 200.00.
                                Case MyTable.Rows(I).Item("凭证字号") <> ""
                                    Select Case True
                                        ' The debit cases are tested first, so a line with both a
                                        ' debit and a credit gets only the debit applied.
                                        Case (Not IsDBNull(MyTable.Rows(I).Item("借方金额"))) And (Not IsDBNull(MyTable.Rows(I - 1).Item("余额")))
                                            MyTable.Rows(I).Item("余额") = Format(((MyTable.Rows(I - 1).Item("余额") * MyTable.Rows(I - 1).Item("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0")) + MyTable.Rows(I).Item("借方金额")), "n2")
                                        Case (Not IsDBNull(MyTable.Rows(I).Item("贷方金额"))) And (Not IsDBNull(MyTable.Rows(I - 1).Item("余额")))
                                            MyTable.Rows(I).Item("余额") = Format(((MyTable.Rows(I - 1).Item("余额") * MyTable.Rows(I - 1).Item("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0")) - MyTable.Rows(I).Item("贷方金额")), "n2")
                                        Case (Not IsDBNull(MyTable.Rows(I).Item("借方金额"))) And IsDBNull(MyTable.Rows(I - 1).Item("余额"))
                                            MyTable.Rows(I).Item("余额") = Format((MyTable.Rows(I).Item("借方金额")), "n2")
                                        Case (Not IsDBNull(MyTable.Rows(I).Item("贷方金额"))) And IsDBNull(MyTable.Rows(I - 1).Item("余额"))
                                            MyTable.Rows(I).Item("余额") = Format((MyTable.Rows(I).Item("贷方金额") * -1), "n2")
                                    End Select
                                    ' As in the general ledger, a negative balance is stored as
                                    ' its absolute value with 贷, and zero becomes 平 with a blank
                                    ' amount. Balances here are N2-formatted text, like the 余额 the
                                    ' query returns.
                                    Select Case MyTable.Rows(I).Item("余额")
                                        Case Is > 0
                                            MyTable.Rows(I).Item("借贷方向") = "借"
                                        Case Is < 0
                                            MyTable.Rows(I).Item("借贷方向") = "贷"
                                            MyTable.Rows(I).Item("余额") = Format(MyTable.Rows(I).Item("余额") * -1, "n2")
                                        Case Else
                                            MyTable.Rows(I).Item("借贷方向") = "平"
                                            MyTable.Rows(I).Item("余额") = DBNull.Value
                                    End Select
                            End Select
                        Next
                        '===================================================
                        AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
                    End If
                ' 数量金额总账 covers only accounts flagged 数量金额核算. Per account, rolled up over its
                ' sub-accounts, it shows quantity and amount for the opening balance, the period's
                ' debits and credits, the year's debits and credits, and the closing balance. Unit
                ' prices are derived from amount over quantity.
                Case "数量金额总账"
                    Frm总账过滤.Text = "数量金额总账"
                    If Frm总账过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                        '标题行设置================================================
                        C1FlexGrid1.Rows.Fixed = 1
                        MyTable = New Data.DataTable
                        MyTable.TableName = "数量金额总账"
                        ' Each 余额2 row joins five per-account subqueries onto 会计科目: period debits,
                        ' period credits, year-to-date debits, year-to-date credits, and
                        ' everything before the start period. The debit and credit subqueries
                        ' count only lines with a nonzero amount on that side. Year-to-date runs
                        ' from the start period's year .01 to the end period.
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        '=======================================================
                        MyDa.SelectCommand = New OleDbCommand( _
                            "SELECT 科目代码, 科目名称1 AS 科目名称, IIF(期初数量余额=0,NULL,FORMAT(期初数量余额,数量格式)) AS 期初余额数量, " & _
                                "IIF(期初单价=0,NULL,FORMAT(期初单价,单价格式)) AS 期初余额单价, Switch(期初余额>0,'借',期初余额<0,'贷',期初余额=0,'平') AS 期初余额方向, " & _
                                "IIF(ABS(期初余额)=0,NULL,FORMAT(ABS(期初余额),'#,##0.00')) AS 期初余额金额, " & _
                                "IIF(本期借方数量1=0,NULL,FORMAT(本期借方数量1,数量格式)) AS 本期借方数量, " & _
                                "IIF(本期借方金额1=0,NULL,FORMAT(本期借方金额1,'#,##0.00')) AS 本期借方金额, " & _
                                "IIF(本期贷方数量1=0,NULL,FORMAT(本期贷方数量1,数量格式)) AS 本期贷方数量, " & _
                                "IIF(本期贷方金额1=0,NULL,FORMAT(本期贷方金额1,'#,##0.00')) AS 本期贷方金额, " & _
                                "IIF(本年借方数量1=0,NULL,FORMAT(本年借方数量1,数量格式)) AS 本年累计借方数量, " & _
                                "IIF(本年借方金额1=0,NULL,FORMAT(本年借方金额1,'#,##0.00')) AS 本年累计借方金额, " & _
                                "IIF(本年贷方数量1=0,NULL,FORMAT(本年贷方数量1,数量格式)) AS 本年累计贷方数量, " & _
                                "IIF(本年贷方金额1=0,NULL,FORMAT(本年贷方金额1,'#,##0.00')) AS 本年累计贷方金额, " & _
                                "IIF(期末数量=0,NULL,FORMAT(ABS(期末数量),数量格式)) AS 期末余额数量, " & _
                                "IIF(期末单价=0,NULL,FORMAT(期末单价,单价格式)) AS 期末余额单价, " & _
                                "Switch(期末余额>0,'借',期末余额<0,'贷',期末余额=0,'平') AS 期末余额方向, " & _
                                "IIF(ABS(期末余额)=0,NULL,FORMAT(ABS(期末余额),'#,##0.00')) AS 期末余额金额 " & _
                            "FROM (SELECT 余额1.科目代码, STRING((余额1.科目级别-1)*2,' ')+余额1.科目名称 AS 科目名称1, " & _
                                "余额1.科目级别,(SELECT 数量格式 FROM 账套设置) AS 数量格式,(SELECT 单价格式 FROM 账套设置) AS 单价格式," & _
                                "SUM(余额2.期初数量余额1) AS 期初数量余额, SUM(余额2.期初) AS 期初余额, IIF(期初数量余额<>0,期初余额/期初数量余额,0) AS 期初单价," & _
                                "SUM(余额2.本期借方数量) AS 本期借方数量1,SUM(余额2.本期借方金额) AS 本期借方金额1,SUM(余额2.本期贷方数量) AS 本期贷方数量1, " & _
                                "SUM(余额2.本期贷方金额) AS 本期贷方金额1,SUM(余额2.本年借方数量) AS 本年借方数量1, " & _
                                "SUM(余额2.本年借方金额) AS 本年借方金额1,SUM(余额2.本年贷方数量) AS 本年贷方数量1, " & _
                                "SUM(余额2.本年贷方金额) AS 本年贷方金额1,SUM(余额2.期末数量1) AS 期末数量,IIF(期末数量<>0,期末余额/期末数量,0) AS 期末单价, " & _
                                "SUM(余额2.期末)AS 期末余额 " & _
                            "FROM (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别 FROM 会计科目 WHERE 会计科目.数量金额核算=TRUE) AS 余额1 LEFT JOIN " & _
                                "(SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, " & _
                                    "(IIF(凭证期初数量余额 IS NULL,0,凭证期初数量余额)+IIF(期初数量余额 IS NULL,0,期初数量余额)) AS 期初数量余额1, " & _
                                    "(IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, " & _
                                    "本期借方数量, 本期借方金额, 本期贷方数量, 本期贷方金额, 本年借方数量, 本年借方金额, 本年贷方数量, 本年贷方金额, " & _
                                    "(IIF(本期借方数量 IS NULL,0,本期借方数量)-IIF(本期贷方数量 IS NULL,0,本期贷方数量)+期初数量余额1) AS 期末数量1, " & _
                                    "(IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末 " & _
                                "FROM " & _
                                "(SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(数量) AS 本期借方数量 FROM 记账凭证 WHERE 借方金额<>0 AND 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本期借方 RIGHT JOIN " & _
                                "((SELECT 科目代码, SUM(贷方金额) AS 本期贷方金额, SUM(数量) AS 本期贷方数量 FROM 记账凭证 WHERE 贷方金额<>0 AND 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本期贷方 RIGHT JOIN " & _
                                "((SELECT 科目代码, SUM(借方金额) AS 本年借方金额,SUM(数量) AS 本年借方数量 FROM 记账凭证 WHERE 借方金额<>0 AND 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Value.Year.ToString & ".01 AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本年借方 RIGHT JOIN " & _
                                "((SELECT 科目代码, SUM(贷方金额) AS 本年贷方金额,SUM(数量) AS 本年贷方数量 FROM 记账凭证 WHERE 贷方金额<>0 AND 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Value.Year.ToString & ".01 AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & " GROUP BY 科目代码) AS 本年贷方 RIGHT JOIN " & _
                                "(会计科目 LEFT JOIN (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额,SUM(数量) AS 凭证期初数量余额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                              "GROUP BY 科目代码) AS 期初 ON 会计科目.科目代码=期初.科目代码) ON 会计科目.科目代码=本年贷方.科目代码) ON " & _
                                              "会计科目.科目代码=本年借方.科目代码) ON 会计科目.科目代码=本期贷方.科目代码) ON 会计科目.科目代码=本期借方.科目代码 " & _
                                              "WHERE 会计科目.数量金额核算=TRUE) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' WHERE 余额1.科目级别<=" & _
                                              Frm总账过滤.科目级别.Value.ToString & " AND (余额1.科目代码 BETWEEN '" & _
                                               EscapeQuotes(Frm总账过滤.起始科目.Text) & "' AND '" & _
                                               EscapeQuotes(Frm总账过滤.终止科目.Text) & "' OR 余额1.科目代码 LIKE '" & _
                                                EscapeQuotes(Frm总账过滤.终止科目.Text) & "%') GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 ORDER BY 余额1.科目代码)", FrmLogin.SystemCon)
                        ' Closing quantity and amount are opening plus period debit minus period
                        ' credit. For example, 40 units worth 1,000 with 10 units worth 250
                        ' debited give 50 units worth 1,250, a closing unit price of 25. A unit
                        ' price is 0 when its quantity is 0 and then shows blank. Quantity and
                        ' price use the 数量格式 and 单价格式 from 账套设置.
                        MyDa.Fill(MyTable)
                        C1FlexGrid1.DataSource = MyTable
                        '=======================================================
                        '设定列定义========================================
                        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型,排序 FROM 列属性 WHERE 所属窗体='" & Me.Text & "' AND 显示=True ORDER BY 排序 ASC", FrmLogin.SystemCon)
                        Myreader = Cmd.ExecuteReader
                        Do While Myreader.Read
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Name = Myreader.Item("列名")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Caption = Myreader.Item("列名")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Width = Myreader.Item("列宽")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter '标题行居中
                            Select Case Myreader.Item("数据类型")
                                Case "实数"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).DataType = GetType(System.Double)
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                Case "文本"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).DataType = GetType(System.String)
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                            End Select
                        Loop
                        Myreader.Close()
                        ' Two fixed rows give a two-level header. Row 0 names each group and may
                        ' merge sideways, so the four 期初余额 cells form one heading. Row 1 names 数量,
                        ' 单价, 方向 or 金额. 科目代码 and 科目名称 carry the same text in both rows and may
                        ' merge down into one cell.
                        C1FlexGrid1.Rows.Fixed = 2
                        C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                        C1FlexGrid1.Rows(1).Item("科目代码") = "科目代码"
                        C1FlexGrid1.Cols("科目代码").AllowMerging = True
                        C1FlexGrid1.Rows(1).Item("科目名称") = "科目名称"
                        C1FlexGrid1.Cols("科目名称").AllowMerging = True
                        C1FlexGrid1.Rows(0).AllowMerging = True
                        C1FlexGrid1.Rows(0).Item("期初余额数量") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("期初余额单价") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("期初余额方向") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("期初余额金额") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("本期借方数量") = "本期借方"
                        C1FlexGrid1.Rows(0).Item("本期借方金额") = "本期借方"
                        C1FlexGrid1.Rows(0).Item("本期贷方数量") = "本期贷方"
                        C1FlexGrid1.Rows(0).Item("本期贷方金额") = "本期贷方"
                        C1FlexGrid1.Rows(0).Item("本年累计借方数量") = "本年累计借方"
                        C1FlexGrid1.Rows(0).Item("本年累计借方金额") = "本年累计借方"
                        C1FlexGrid1.Rows(0).Item("本年累计贷方数量") = "本年累计贷方"
                        C1FlexGrid1.Rows(0).Item("本年累计贷方金额") = "本年累计贷方"
                        C1FlexGrid1.Rows(0).Item("期末余额数量") = "期末余额"
                        C1FlexGrid1.Rows(0).Item("期末余额单价") = "期末余额"
                        C1FlexGrid1.Rows(0).Item("期末余额方向") = "期末余额"
                        C1FlexGrid1.Rows(0).Item("期末余额金额") = "期末余额"
                        C1FlexGrid1.Rows(1).Item("期初余额数量") = "数量"
                        C1FlexGrid1.Rows(1).Item("期初余额单价") = "单价"
                        C1FlexGrid1.Rows(1).Item("期初余额方向") = "方向"
                        C1FlexGrid1.Rows(1).Item("期初余额金额") = "金额"
                        C1FlexGrid1.Rows(1).Item("本期借方数量") = "数量"
                        C1FlexGrid1.Rows(1).Item("本期借方金额") = "金额"
                        C1FlexGrid1.Rows(1).Item("本期贷方数量") = "数量"
                        C1FlexGrid1.Rows(1).Item("本期贷方金额") = "金额"
                        C1FlexGrid1.Rows(1).Item("本年累计借方数量") = "数量"
                        C1FlexGrid1.Rows(1).Item("本年累计借方金额") = "金额"
                        C1FlexGrid1.Rows(1).Item("本年累计贷方数量") = "数量"
                        C1FlexGrid1.Rows(1).Item("本年累计贷方金额") = "金额"
                        C1FlexGrid1.Rows(1).Item("期末余额数量") = "数量"
                        C1FlexGrid1.Rows(1).Item("期末余额单价") = "单价"
                        C1FlexGrid1.Rows(1).Item("期末余额方向") = "方向"
                        C1FlexGrid1.Rows(1).Item("期末余额金额") = "金额"
                        FrmMdi.Msg.Text = "期间： " & Frm总账过滤.起始期间.Text & "至" & Frm总账过滤.终止期间.Text & "    科目：" & Frm总账过滤.起始科目.Text & " - " & Frm总账过滤.终止科目.Text & "  汇总级别：" & Frm总账过滤.科目级别.Value.ToString & "级"
                    End If
                ' 数量金额明细账 builds its account list from 数量金额核算 accounts only and then hands over to
                ' KmSel, as 明细分类账 does.
                Case "数量金额明细账"
                    '=================================================设定过滤条件====================================================
                    Frm明细账过滤.Text = "数量金额明细账"
                    If Frm明细账过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                        最前.Visible = True
                        上一.Visible = True
                        下一.Visible = True
                        最后.Visible = True
                        最前.Enabled = False
                        上一.Enabled = False
                        下一.Enabled = True
                        最后.Enabled = True
                        凭证查看.Visible = True
                        凭证查看.Enabled = False
                        连续打印.Visible = True
                        连续预览.Visible = True
                        凭证查看.Visible = True
                        Me.BeginDate = Frm明细账过滤.起始期间.Text
                        Me.BeginKm = Frm明细账过滤.起始科目.Text
                        Me.EndDate = Frm明细账过滤.终止期间.Text
                        Me.EndKm = Frm明细账过滤.终止科目.Text
                        Me.Kmjb = Frm明细账过滤.科目级别.Value.ToString
                        ' KmCheck keeps the 包括未过账凭证 choice as the text True or False.
                        Me.KmCheck = Frm明细账过滤.包括未过账凭证.Checked.ToString
                        Dim MyDa2 As New Data.OleDb.OleDbDataAdapter
                        Me.MxTable = New Data.DataTable
                        Me.MxTable.TableName = "A"
                        ' The list reads the dialog's controls directly rather than the fields
                        ' just set. It uses the same BETWEEN-plus-LIKE code range as 明细分类账.
                        MyDa2.SelectCommand = New OleDb.OleDbCommand("SELECT 科目代码,科目全称 FROM 会计科目 WHERE 数量金额核算=TRUE AND 科目级别<=" & _
                                              Frm明细账过滤.科目级别.Value.ToString & " AND (科目代码 BETWEEN '" & _
                                               EscapeQuotes(Frm明细账过滤.起始科目.Text) & "' AND '" & _
                                               EscapeQuotes(Frm明细账过滤.终止科目.Text) & "' OR 科目代码 LIKE '" & _
                                                EscapeQuotes(Frm明细账过滤.终止科目.Text) & "%') ORDER BY 科目代码", FrmLogin.SystemCon)
                        MyDa2.Fill(Me.MxTable)
                        Me.MxRowSel = 0
                        Me.KmSel() '科目过滤
                    End If
                ' 科目余额表 shows, per account and rolled up over its sub-accounts, the opening
                ' balance, period movements, year-to-date movements and closing balance. Each
                ' balance is split into a debit or credit column by sign, and a final 合计 row
                ' follows.
                Case "科目余额表"
                    Frm总账过滤.Text = "科目余额表"
                    If Frm总账过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                        '标题行设置================================================
                        C1FlexGrid1.Rows.Fixed = 1
                        MyTable = New Data.DataTable
                        MyTable.TableName = "科目余额表"
                        ' Opening is the account's opening balance, signed plus for 借 and minus
                        ' otherwise, plus net vouchers before the start period. Closing is opening
                        ' plus period debits minus period credits. SWITCH with one condition
                        ' returns NULL when the condition fails, so −500 fills only the credit
                        ' column with 500, and zero fills neither. Year-to-date adds 累计借方 and 累计贷方
                        ' when the start year equals the first four characters of 启用期间.
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        '=======================================================
                        MyDa.SelectCommand = New OleDbCommand( _
                            "SELECT 科目代码, 科目名称1 AS 科目名称,期初借方 AS 期初余额借方,期初贷方 AS 期初余额贷方,IIF(本期借方金额1=0,NULL,本期借方金额1) AS 本期发生借方,IIF(本期贷方金额1=0,NULL,本期贷方金额1) AS 本期发生贷方,IIF(本年借方金额1 IS NULL,0,本年借方金额1)+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & Frm总账过滤.起始期间.Value.Year.ToString & "',(SELECT SUM(累计借方) FROM 会计科目 AS B WHERE B.科目代码 LIKE 余额1.科目代码+'%'),0) AS 本年累计借方,IIF(本年贷方金额1 IS NULL,0,本年贷方金额1)+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & Frm总账过滤.起始期间.Value.Year.ToString & "',(SELECT SUM(累计贷方) FROM 会计科目 AS B WHERE B.科目代码 LIKE 余额1.科目代码+'%'),0) AS 本年累计贷方, 期末借方 AS 期末余额借方, 期末贷方 AS 期末余额贷方" & _
                                " FROM (SELECT 余额1.科目代码, STRING((余额1.科目级别-1)*2,' ')+余额1.科目名称 AS 科目名称1, 余额1.科目级别, SWITCH(SUM(余额2.期初)>0,SUM(余额2.期初)) AS 期初借方, " & _
                                "SWITCH(SUM(余额2.期初)<0,ABS(SUM(余额2.期初))) AS 期初贷方, SUM(余额2.本期借方金额) AS 本期借方金额1, " & _
                                "SUM(余额2.本期贷方金额) AS 本期贷方金额1, SUM(余额2.本年借方金额) AS 本年借方金额1, " & _
                                "SUM(余额2.本年贷方金额) AS 本年贷方金额1, SWITCH(SUM(余额2.期末)>0,SUM(余额2.期末)) AS 期末借方, " & _
                                "SWITCH(SUM(余额2.期末)<0,ABS(SUM(余额2.期末))) AS 期末贷方" & _
                                " FROM (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额, 本年借方金额, 本年贷方金额, (IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末" & _
                                " FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN" & _
                                            " ((SELECT 科目代码, SUM(借方金额) AS 本年借方金额, SUM(贷方金额) AS 本年贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                            Frm总账过滤.起始期间.Value.Year.ToString & ".01 AND " & _
                                            Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE " & _
                                            Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本年 RIGHT JOIN (会计科目 LEFT JOIN (SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本期 ON " & _
                                            "会计科目.科目代码=本期.科目代码) ON 本年.科目代码=会计科目.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额1 LEFT JOIN" & _
                                " (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, " & _
                                    "(IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, " & _
                                            "本期借方金额, 本期贷方金额, 本年借方金额, 本年贷方金额, " & _
                                    "(IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末 " & _
                                "FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN " & _
                                "((SELECT 科目代码, SUM(借方金额) AS 本年借方金额, SUM(贷方金额) AS 本年贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Value.Year.ToString & ".01 AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本年 RIGHT JOIN (会计科目 LEFT JOIN " & _
                                "(SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本期 ON " & _
                                "会计科目.科目代码=本期.科目代码) ON 本年.科目代码=会计科目.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' WHERE 余额1.科目级别<=" & Frm总账过滤.科目级别.Value.ToString & " AND (余额1.科目代码 BETWEEN '" & _
                                                                               EscapeQuotes(Frm总账过滤.起始科目.Text) & "' AND '" & _
                                                                               EscapeQuotes(Frm总账过滤.终止科目.Text) & "' OR 余额1.科目代码 LIKE '" & _
                                                                               EscapeQuotes(Frm总账过滤.终止科目.Text) & "%') GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 ORDER BY 余额1.科目代码) UNION ALL " & _
                                                                               "SELECT '' AS 科目代码, '合计' AS 科目名称,SUM(期初借方),SUM(期初贷方),SUM(本期借方金额),SUM(本期贷方金额),SUM(本年借方金额),SUM(本年贷方金额), SUM(期末借方), SUM(期末贷方)" & _
                                                                            "FROM (SELECT 余额1.科目代码, 余额1.科目名称, 余额1.科目级别, SWITCH(SUM(余额2.期初)>0,SUM(余额2.期初)) AS 期初借方, " & _
                                "SWITCH(SUM(余额2.期初)<0,ABS(SUM(余额2.期初))) AS 期初贷方, SUM(余额2.本期借方金额) AS 本期借方金额, " & _
                                "SUM(余额2.本期贷方金额) AS 本期贷方金额, IIF(SUM(余额2.本年借方金额) IS NULL,0,SUM(余额2.本年借方金额))+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & Frm总账过滤.起始期间.Value.Year.ToString & "',(SELECT SUM(累计借方) FROM 会计科目 AS B WHERE B.科目代码 LIKE 余额1.科目代码+'%'),0) AS 本年借方金额, " & _
                                "IIF(SUM(余额2.本年贷方金额) IS NULL,0,SUM(余额2.本年贷方金额))+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & Frm总账过滤.起始期间.Value.Year.ToString & "',(SELECT SUM(累计贷方) FROM 会计科目 AS B WHERE B.科目代码 LIKE 余额1.科目代码+'%'),0) AS 本年贷方金额, " & _
                                "SWITCH(SUM(余额2.期末)>0,SUM(余额2.期末)) AS 期末借方, " & _
                                "SWITCH(SUM(余额2.期末)<0,ABS(SUM(余额2.期末))) AS 期末贷方" & _
                                " FROM (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额, 本年借方金额, 本年贷方金额, (IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末" & _
                                " FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN " & _
                                            "((SELECT 科目代码, SUM(借方金额) AS 本年借方金额, SUM(贷方金额) AS 本年贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                            Frm总账过滤.起始期间.Value.Year.ToString & ".01 AND " & _
                                            Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE " & _
                                            Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本年 RIGHT JOIN (会计科目 LEFT JOIN (SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本期 ON " & _
                                            "会计科目.科目代码=本期.科目代码) ON 本年.科目代码=会计科目.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额1 LEFT JOIN " & _
                                "(SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额, 本年借方金额, 本年贷方金额, (IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末" & _
                                " FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN " & _
                                            "((SELECT 科目代码, SUM(借方金额) AS 本年借方金额, SUM(贷方金额) AS 本年贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                            Frm总账过滤.起始期间.Value.Year.ToString & ".01 AND " & _
                                            Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE " & _
                                            Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本年 RIGHT JOIN (会计科目 LEFT JOIN (SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间 BETWEEN " & _
                                    Frm总账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                                    Frm总账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm总账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & "GROUP BY 科目代码) AS 本期 ON " & _
                                            "会计科目.科目代码=本期.科目代码) ON 本年.科目代码=会计科目.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' WHERE 余额1.科目级别=1 AND (余额1.科目代码 BETWEEN '" & _
                                            EscapeQuotes(Frm总账过滤.起始科目.Text) & "' AND '" & _
                                            EscapeQuotes(Frm总账过滤.终止科目.Text) & "' OR 余额1.科目代码 LIKE '" & _
                                            EscapeQuotes(Frm总账过滤.终止科目.Text) & "%') GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 ORDER BY 余额1.科目代码)" _
                            , FrmLogin.SystemCon)
                        ' The 合计 row sums the same figures over level-1 accounts in the code range
                        ' only, so each voucher line is counted once. Balances are split per
                        ' account before summing, so the total debit and credit columns are not
                        ' netted against each other.
                        MyDa.Fill(MyTable)
                        C1FlexGrid1.DataSource = MyTable
                        '=======================================================
                        '设定列定义========================================
                        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型,排序 FROM 列属性 WHERE 所属窗体='" & Me.Text & "' AND 显示=True ORDER BY 排序 ASC", FrmLogin.SystemCon)
                        Myreader = Cmd.ExecuteReader
                        Do While Myreader.Read
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Name = Myreader.Item("列名")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Caption = Myreader.Item("列名")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Width = Myreader.Item("列宽")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter '标题行居中
                            Select Case Myreader.Item("数据类型")
                                Case "实数"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).DataType = GetType(System.Double)
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).Format = "N2"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                Case "文本"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).DataType = GetType(System.String)
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                            End Select
                        Loop
                        Myreader.Close()
                        C1FlexGrid1.Rows.Fixed = 2
                        ' This uses the same two-row header scheme: group names in row 0 merge
                        ' sideways, 借方 and 贷方 sit in row 1, and the two account columns merge
                        ' down.
                        C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                        C1FlexGrid1.Rows(1).Item("科目代码") = "科目代码"
                        C1FlexGrid1.Cols("科目代码").AllowMerging = True
                        C1FlexGrid1.Rows(1).Item("科目名称") = "科目名称"
                        C1FlexGrid1.Cols("科目名称").AllowMerging = True
                        C1FlexGrid1.Rows(0).AllowMerging = True
                        C1FlexGrid1.Rows(0).Item("期初余额借方") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("期初余额贷方") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("本期发生借方") = "本期发生"
                        C1FlexGrid1.Rows(0).Item("本期发生贷方") = "本期发生"
                        C1FlexGrid1.Rows(0).Item("本年累计借方") = "本年累计"
                        C1FlexGrid1.Rows(0).Item("本年累计贷方") = "本年累计"
                        C1FlexGrid1.Rows(0).Item("期末余额借方") = "期末余额"
                        C1FlexGrid1.Rows(0).Item("期末余额贷方") = "期末余额"
                        C1FlexGrid1.Rows(1).Item("期初余额借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("期初余额贷方") = "贷方"
                        C1FlexGrid1.Rows(1).Item("本期发生借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("本期发生贷方") = "贷方"
                        C1FlexGrid1.Rows(1).Item("本年累计借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("本年累计贷方") = "贷方"
                        C1FlexGrid1.Rows(1).Item("期末余额借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("期末余额贷方") = "贷方"
                        ' The 合计 block is the last UNION ALL member, and the last grid row gets
                        ' the total tint.
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                        FrmMdi.Msg.Text = "期间： " & Frm总账过滤.起始期间.Text & "至" & Frm总账过滤.终止期间.Text & "    科目：" & Frm总账过滤.起始科目.Text & " - " & Frm总账过滤.终止科目.Text & "  汇总级别：" & Frm总账过滤.科目级别.Value.ToString & "级"
                    End If
                ' 试算平衡表 covers a single period for every account up to the chosen level, with no
                ' account range. Opening is everything before 期间, movements are those in 期间 only,
                ' and closing is opening plus debits minus credits. A 合计 row over level-1 accounts
                ' lets the debit and credit totals be compared side by side.
                Case "试算平衡表"
                    Frm试算平衡.Text = "试算平衡表"
                    If Frm试算平衡.ShowDialog = Windows.Forms.DialogResult.OK Then
                        '标题行设置================================================
                        C1FlexGrid1.Rows.Fixed = 1
                        MyTable = New Data.DataTable
                        MyTable.TableName = "试算平衡表"
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        '=======================================================
                        MyDa.SelectCommand = New OleDbCommand( _
                            "SELECT 科目代码,科目名称1 AS 科目名称,期初借方 AS 期初余额借方,期初贷方 AS 期初余额贷方,IIF(本期借方金额1=0,NULL,本期借方金额1) AS 本期发生借方,IIF(本期贷方金额1=0,NULL,本期贷方金额1) AS 本期发生贷方, 期末借方 AS 期末余额借方, 期末贷方 AS 期末余额贷方" & _
                                " FROM (SELECT 余额1.科目代码, STRING((余额1.科目级别-1)*2,' ')+余额1.科目名称 AS 科目名称1, 余额1.科目级别, SWITCH(SUM(余额2.期初)>0,SUM(余额2.期初)) AS 期初借方, " & _
                                "SWITCH(SUM(余额2.期初)<0,ABS(SUM(余额2.期初))) AS 期初贷方, SUM(余额2.本期借方金额) AS 本期借方金额1, " & _
                                "SUM(余额2.本期贷方金额) AS 本期贷方金额1,  SWITCH(SUM(余额2.期末)>0,SUM(余额2.期末)) AS 期末借方, " & _
                                "SWITCH(SUM(余额2.期末)<0,ABS(SUM(余额2.期末))) AS 期末贷方" & _
                                " FROM (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额, (IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末" & _
                                " FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                             "GROUP BY 科目代码) AS 期初 RIGHT JOIN (会计科目 LEFT JOIN " & _
                                                                               "(SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间=" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE  " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                                "GROUP BY 科目代码) AS 本期 ON " & _
                                                                               "会计科目.科目代码=本期.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额1 LEFT JOIN" & _
                                " (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, " & _
                                    "(IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额, " & _
                                    "(IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末 " & _
                                "FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN " & _
                                "(会计科目 LEFT JOIN " & _
                                "(SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间= " & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE  " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 本期 ON " & _
                                "会计科目.科目代码=本期.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' WHERE 余额1.科目级别<=" & Frm试算平衡.科目级别.Value.ToString & _
                                " GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 ORDER BY 余额1.科目代码) UNION ALL " & _
                                "SELECT '' AS 科目代码, '合计' AS 科目名称,SUM(期初借方),SUM(期初贷方),SUM(本期借方金额),SUM(本期贷方金额),SUM(期末借方), SUM(期末贷方)" & _
                                                            "FROM (SELECT 余额1.科目代码, 余额1.科目名称, 余额1.科目级别, SWITCH(SUM(余额2.期初)>0,SUM(余额2.期初)) AS 期初借方, " & _
                                                            "SWITCH(SUM(余额2.期初)<0,ABS(SUM(余额2.期初))) AS 期初贷方, SUM(余额2.本期借方金额) AS 本期借方金额, " & _
                                                             "SUM(余额2.本期贷方金额) AS 本期贷方金额,  SWITCH(SUM(余额2.期末)>0,SUM(余额2.期末)) AS 期末借方, " & _
                                                             "SWITCH(SUM(余额2.期末)<0,ABS(SUM(余额2.期末))) AS 期末贷方" & _
                                " FROM (SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额, (IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末" & _
                                " FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN " & _
                                "(会计科目 LEFT JOIN " & _
                                "(SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间=" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 本期 ON " & _
                                "会计科目.科目代码=本期.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额1 LEFT JOIN " & _
                                "(SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证期初金额 IS NULL,0,凭证期初金额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初, 本期借方金额, 本期贷方金额,  (IIF(本期借方金额 IS NULL,0,本期借方金额)-IIF(本期贷方金额 IS NULL,0,本期贷方金额)+期初) AS 期末" & _
                                " FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 FROM 记账凭证 WHERE 会计期间<" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & " AND 作废标志=FALSE " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 期初 RIGHT JOIN " & _
                                "(会计科目 LEFT JOIN " & _
                                "(SELECT 科目代码, SUM(借方金额) AS 本期借方金额, SUM(贷方金额) AS 本期贷方金额 FROM 记账凭证 WHERE 会计期间=" & _
                                    Frm试算平衡.期间.Text.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & _
                                    Frm试算平衡.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                "GROUP BY 科目代码) AS 本期 ON " & _
                               "会计科目.科目代码=本期.科目代码) ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' WHERE 余额1.科目级别=1 GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 ORDER BY 余额1.科目代码)", FrmLogin.SystemCon)
                        ' Unlike 科目余额表, there are no year-to-date columns, and the period is
                        ' matched with = rather than BETWEEN.
                        MyDa.Fill(MyTable)
                        C1FlexGrid1.DataSource = MyTable
                        '=======================================================
                        '设定列定义========================================
                        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型,排序 FROM 列属性 WHERE 所属窗体='" & Me.Text & "' AND 显示=True ORDER BY 排序 ASC", FrmLogin.SystemCon)
                        Myreader = Cmd.ExecuteReader
                        Do While Myreader.Read
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Name = Myreader.Item("列名")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Caption = Myreader.Item("列名")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).Width = Myreader.Item("列宽")
                            C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter '标题行居中
                            Select Case Myreader.Item("数据类型")
                                Case "实数"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).DataType = GetType(System.Double)
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).Format = "N2"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                Case "文本"
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).DataType = GetType(System.String)
                                    C1FlexGrid1.Cols(Myreader.Item("排序")).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                            End Select
                        Loop
                        Myreader.Close()
                        C1FlexGrid1.Rows.Fixed = 2
                        C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                        C1FlexGrid1.Rows(1).Item("科目代码") = "科目代码"
                        C1FlexGrid1.Cols("科目代码").AllowMerging = True
                        C1FlexGrid1.Rows(1).Item("科目名称") = "科目名称"
                        C1FlexGrid1.Cols("科目名称").AllowMerging = True
                        C1FlexGrid1.Rows(0).AllowMerging = True
                        C1FlexGrid1.Rows(0).Item("期初余额借方") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("期初余额贷方") = "期初余额"
                        C1FlexGrid1.Rows(0).Item("本期发生借方") = "本期发生"
                        C1FlexGrid1.Rows(0).Item("本期发生贷方") = "本期发生"
                        C1FlexGrid1.Rows(0).Item("期末余额借方") = "期末余额"
                        C1FlexGrid1.Rows(0).Item("期末余额贷方") = "期末余额"
                        C1FlexGrid1.Rows(1).Item("期初余额借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("期初余额贷方") = "贷方"
                        C1FlexGrid1.Rows(1).Item("本期发生借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("本期发生贷方") = "贷方"
                        C1FlexGrid1.Rows(1).Item("期末余额借方") = "借方"
                        C1FlexGrid1.Rows(1).Item("期末余额贷方") = "贷方"
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                        ' The status text names only the period and level, since this view takes
                        ' no account range.
                        FrmMdi.Msg.Text = "期间： " & Frm试算平衡.期间.Text & "  汇总级别：" & Frm试算平衡.科目级别.Value.ToString & "级"
                    End If
                ' 科目日报表 reports a single day for each account, rolled up over its sub-accounts. It
                ' shows the balance before the day, that day's debits and credits, the balance
                ' after, and how many lines had a nonzero debit or credit.
                Case "科目日报表"
                    Frm科目日报.Text = "科目日报表"
                    If Frm科目日报.ShowDialog = Windows.Forms.DialogResult.OK Then
                        MyTable = New Data.DataTable
                        MyTable.TableName = "科目日报表"
                        Dim MyDa As New Data.OleDb.OleDbDataAdapter
                        ' The previous balance is the opening balance signed by direction, plus
                        ' net vouchers dated before the day. Today's balance adds the day's debits
                        ' and subtracts its credits. A previous balance of 1,000 with debits of
                        ' 200 and credits of 500 gives 700, shown as 借 700. Zero amounts show
                        ' blank and zero balances show 平. STR returns the counts as text.
                        MyDa.SelectCommand = New OleDbCommand("SELECT 科目代码,科目名称1 AS 科目名称, Switch(上日余额2>0,'借',上日余额2<0,'贷',上日余额2=0,'平') AS 借贷方向1, IIf(上日余额2=0,Null,Abs(上日余额2)) AS 上日余额, IIf(本日借方2=0,Null,本日借方2) AS 本日借方, IIf(本日贷方2=0,Null,本日贷方2) AS 本日贷方, Switch(本日余额2>0,'借',本日余额2<0,'贷',本日余额2=0,'平') AS 借贷方向2, IIf(本日余额2=0,Null,Abs(本日余额2)) AS 本日余额,借方笔数,贷方笔数 FROM " & _
                                                               "(SELECT 日报表1.科目代码, STRING((日报表1.科目级别-1)*2,' ')+日报表1.科目名称 AS 科目名称1, " & _
                                                                "SUM(日报表2.上日余额1) AS 上日余额2,SUM(日报表2.本日借方1) AS 本日借方2,SUM(日报表2.本日贷方1) AS 本日贷方2," & _
                                                                "(IIF(上日余额2 IS NULL,0,上日余额2)+IIF(本日借方2 IS NULL,0,本日借方2)-IIF(本日贷方2 IS NULL,0,本日贷方2)) AS 本日余额2," & _
                                                                "STR(SUM(日报表2.借方笔数1)) AS 借方笔数,STR(SUM(日报表2.贷方笔数1)) AS 贷方笔数 " & _
                                                                "FROM " & _
                                                                "(SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证上日余额 IS NULL,0,凭证上日余额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 上日余额1, " & _
                                                                "本日借方1, 本日贷方1, (IIF(本日借方1 IS NULL,0,本日借方1)-IIF(本日贷方1 IS NULL,0,本日贷方1)+上日余额1) AS 本日余额1, " & _
                                                                "借方笔数1, 贷方笔数1 FROM " & _
                                                                "(SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证上日余额 FROM 记账凭证 WHERE 日期<#" & _
                                                                     Frm科目日报.日期.Value.ToShortDateString & "# AND 作废标志=FALSE " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                " GROUP BY 科目代码) AS 上日 RIGHT JOIN " & _
                                                                "((SELECT 科目代码, SUM(借方金额) AS 本日借方1, SUM(贷方金额) AS 本日贷方1 FROM 记账凭证 WHERE 日期=#" & _
                                                                     Frm科目日报.日期.Value.ToShortDateString & "#  AND 作废标志=FALSE  " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                                                " GROUP BY 科目代码) AS 本日 RIGHT JOIN " & _
                        "((SELECT 科目代码, COUNT(借方金额) AS 借方笔数1 FROM 记账凭证 WHERE 日期=#" & _
                        Frm科目日报.日期.Value.ToShortDateString & "#  AND 作废标志=FALSE  " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                        " AND 借方金额<>0 GROUP BY 科目代码) AS 笔数1 RIGHT JOIN " & _
                        "(会计科目 LEFT JOIN " & _
                         "(SELECT 科目代码, COUNT(贷方金额) AS 贷方笔数1 FROM 记账凭证 WHERE 日期=#" & _
                         Frm科目日报.日期.Value.ToShortDateString & "#  AND 作废标志=FALSE  " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                        " AND 贷方金额<>0 GROUP BY 科目代码) AS 笔数2 ON " & _
                        "会计科目.科目代码=笔数2.科目代码) ON 会计科目.科目代码=笔数1.科目代码) ON 会计科目.科目代码=本日.科目代码) ON " & _
                                                                          "上日.科目代码=会计科目.科目代码) AS 日报表1 LEFT JOIN " & _
                        "(SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, (IIF(凭证上日余额 IS NULL,0,凭证上日余额)+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 上日余额1, " & _
                                    "本日借方1, 本日贷方1, (IIF(本日借方1 IS NULL,0,本日借方1)-IIF(本日贷方1 IS NULL,0,本日贷方1)+上日余额1) AS 本日余额1, 借方笔数1, 贷方笔数1 " & _
                                    "FROM (SELECT 科目代码, (SUM(借方金额)-SUM(贷方金额)) AS 凭证上日余额 FROM 记账凭证 WHERE 日期<#" & _
                                    Frm科目日报.日期.Value.ToShortDateString & "# AND 作废标志=FALSE " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                    " GROUP BY 科目代码) AS 上日 RIGHT JOIN " & _
                                    "((SELECT 科目代码, SUM(借方金额) AS 本日借方1, SUM(贷方金额) AS 本日贷方1 FROM 记账凭证 WHERE 日期=#" & _
                                    Frm科目日报.日期.Value.ToShortDateString & "#  AND 作废标志=FALSE  " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                    " GROUP BY 科目代码) AS 本日 RIGHT JOIN " & _
                                    "((SELECT 科目代码, COUNT(借方金额) AS 借方笔数1 FROM 记账凭证 WHERE 日期=#" & _
                                    Frm科目日报.日期.Value.ToShortDateString & "#  AND 作废标志=FALSE  " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                    " AND 借方金额<>0 GROUP BY 科目代码) AS 笔数1 RIGHT JOIN " & _
                                    "(会计科目 LEFT JOIN " & _
                                    "(SELECT 科目代码, COUNT(贷方金额) AS 贷方笔数1 FROM 记账凭证 WHERE 日期=#" & _
                                    Frm科目日报.日期.Value.ToShortDateString & "#  AND 作废标志=FALSE  " & Frm科目日报.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                                    " AND 贷方金额<>0 GROUP BY 科目代码) AS 笔数2 ON " & _
                                    "会计科目.科目代码=笔数2.科目代码) ON 会计科目.科目代码=笔数1.科目代码) ON 会计科目.科目代码=本日.科目代码) ON " & _
                                               "上日.科目代码=会计科目.科目代码) AS 日报表2 ON 日报表2.科目代码 LIKE 日报表1.科目代码+'%' WHERE 日报表1.科目级别<=" & _
                                                                          Frm科目日报.科目级别.Value.ToString & " AND (日报表1.科目代码 BETWEEN '" & _
                                                                          EscapeQuotes(Frm科目日报.起始科目.Text) & "' AND '" & _
                                                                          EscapeQuotes(Frm科目日报.终止科目.Text) & "' OR 日报表1.科目代码 LIKE '" & _
                                                                          EscapeQuotes(Frm科目日报.终止科目.Text) & "%') GROUP BY 日报表1.科目代码, 日报表1.科目名称,日报表1.科目级别 ORDER BY 日报表1.科目代码)", FrmLogin.SystemCon)
                        MyDa.Fill(MyTable)
                        C1FlexGrid1.DataSource = MyTable
                        ' As in the voucher summary and the general ledger, FieldSet sets up the
                        ' columns here, not the 列属性 loop the balance tables run.
                        FieldSet()
                        ' The direction columns' row-0 headers become 上日余额 and 本日余额. With
                        ' fixed-row merging on, each can join a neighbouring amount header of the
                        ' same text.
                        C1FlexGrid1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                        C1FlexGrid1.Rows(0).AllowMerging = True
                        C1FlexGrid1.Rows(0).Item("借贷方向1") = "上日余额"
                        C1FlexGrid1.Rows(0).Item("借贷方向2") = "本日余额"
                        FrmMdi.Msg.Text = "日期：" & Frm科目日报.日期.Value.ToShortDateString & "  科目：" & Frm科目日报.起始科目.Text & " - " & Frm科目日报.终止科目.Text & _
                           "  汇总级别：" & Frm科目日报.科目级别.Value.ToString & "级"
                    End If
            End Select
        Catch ex As Exception
            ' Any failure while building a view, including a query error, is shown as a message,
            ' and whatever was done before it stays in place.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted Jet SQL literal: a'b becomes
    ''' a''b. Nothing yields an empty string instead of an error.
    ''' </summary>
    Private Shared Function EscapeQuotes(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function

End Class
